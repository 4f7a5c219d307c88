' Prints a sheet for one nominativo record across one or more pages, with
' EseguiStampaSchedaNominativo called once per PrintPage event with the same record and arrays.
' Module-level fields carry state between calls: whether the header is done, the indexes to resume
' representatives and beneficial owners from, whether each section banner is drawn, the page
' number, and the representatives caption picked from the company type. Each call draws the main
' block (first page only), then representative rows, beneficial-owner rows, the identification
' block and the footer. It breaks to a new page when the running Y leaves too little room.
' Vertical positions in twips pass through a ByRef salvay that each section advances.
Imports CometaClass

Module StampaSchedaNominativo
#Region " Stampa Scheda "
    Private PD As PrintDialog = New PrintDialog
    ''' <summary>
    ''' All output goes through this one Stampa instance. For every entry, the code calls pulisci on
    ''' a campo_stampa, sets its properties, and passes it with the page event args to scrivi.
    ''' </summary>
    Private Stampa As Stampa = New Stampa
    Private rcNominativi As Recordset
    ''' <summary>
    ''' Extra room one more representative or beneficial-owner row needs. It is used only in the
    ''' page-break tests of EseguiStampaSchedaNominativo.
    ''' </summary>
    Private AltezzaRiga As Integer = 240 ' twips
    ''' <summary>
    ''' Footer band reserved above the bottom margin: 640 + 80 = 720. It is counted in every fit
    ''' test. The footer starts at AltezzaPagina - AltezzaPiede - MargineBot, with its rule 360 and
    ''' its text 480 below that point.
    ''' </summary>
    Private AltezzaPiede As Integer = 640 + 80
    ''' <summary>
    ''' Page height in twips, recomputed at the start of every page call from e.PageBounds.Height.
    ''' All fit tests and the footer position are measured against it.
    ''' </summary>
    Private AltezzaPagina As Integer
    ''' <summary>
    ''' Bottom margin. It is counted both in the fit tests and in the footer position.
    ''' </summary>
    Private MargineBot As Integer = 600
    ''' <summary>
    ''' Starting Y of every page. Each call resets its local SalvaY here, so continuation pages
    ''' print their rows from the top without the header.
    ''' </summary>
    Private MargineTop As Integer = 200
    ''' <summary>
    ''' Left margin. It is copied into MargineAnteprima, which every posx adds to its own offset.
    ''' </summary>
    Private MargineLeft As Integer = 200
    Private FlagAnteprima As Boolean
    ''' <summary>
    ''' Holds MargineLeft as text. Expressions like 1300 + MargineAnteprima rely on VB converting
    ''' the string to a number when it is added to a numeric value. So posx comes out as 1500, not
    ''' as a concatenated string.
    ''' </summary>
    Private MargineAnteprima As String
    ''' <summary>
    ''' Page number printed by Piede_Scheda. It starts at 1 or at comodoPagina, grows by one after
    ''' each page that has more to follow, and returns to 1 when a sheet finishes.
    ''' </summary>
    Private Pagine As Integer = 1

    ''' <summary>
    ''' Copy of FlagProvvisorio from the current page call. CodificaNominativo reads it to choose
    ''' between NominativiDettaglioProvvisori and NominativiDettaglio.
    ''' </summary>
    Private Provvisorio As Boolean

    ''' <summary>
    ''' Index into arrRappresentanti of the first representative still to print. It is saved when a
    ''' page fills, so the next call resumes there, and it is zeroed when the sheet finishes.
    ''' </summary>
    Dim Indice1 As Int16 = 0
    ''' <summary>
    ''' True once the main block has been printed for the current sheet. It keeps the block off
    ''' continuation pages and lets comodoPagina set the page number only on the first call.
    ''' </summary>
    Dim Stampato As Boolean = False
    ''' <summary>
    ''' True once the representatives banner is drawn. Dettaglio1_Scheda then skips the banner and
    ''' places each row 240 higher.
    ''' </summary>
    Dim Stampato1 As Boolean = False
    ''' <summary>
    ''' Caption for the representatives banner. Only the company branch of Testata_Scheda assigns
    ''' it, from TipoSocietà. For a person, or an unmatched company type, it keeps whatever value it
    ''' already had.
    ''' </summary>
    Dim Label2 As String = ""
    ''' <summary>
    ''' Same role as Stampato1, for the beneficial-owner banner in
    ''' DettaglioTitolariEffettivi_Scheda.
    ''' </summary>
    Dim Stampato3 As Boolean = False
    ''' <summary>
    ''' Resume index into arrTitolariEffettivi, handled like Indice1.
    ''' </summary>
    Dim Indice2 As Int16 = 0

    ''' <summary>
    ''' Puts every shared layout value, flag, index, caption and the page number back to its initial
    ''' value. The fields live in a Module and survive between print jobs. Without this reset, a job
    ''' that stops while HasMorePages is still True would leave the next job skipping its header and
    ''' resuming mid-list.
    ''' </summary>
    Public Sub FineStampaStampaSchedaNominativo()
        AltezzaRiga = 240 ' twips
        AltezzaPiede = 640 + 80
        AltezzaPagina = 0
        MargineBot = 600
        MargineTop = 200
        MargineLeft = 200
        FlagAnteprima = False
        MargineAnteprima = Nothing
        Pagine = 1

        Indice1 = 0
        Indice2 = 0
        Stampato = False
        Stampato1 = False
        Stampato3 = False
        Indice2 = 0
        Label2 = ""

        Provvisorio = False
    End Sub

    ''' <summary>
    ''' Draws one page of the sheet and always ends with the footer. The caller passes the same
    ''' rcNominativi row and arrays on every PrintPage event. The method reads and updates the
    ''' module fields to know where it left off, and sets e.HasMorePages. comodoPagina, when not 1,
    ''' gives the first page number.
    ''' </summary>
    Public Sub EseguiStampaSchedaNominativo(ByVal FlagProvvisorio As Boolean, ByVal rcNominativi As Recordset, ByVal arrRappresentanti() As Long, ByVal arrTitolariEffettivi() As String, ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs, Optional ByVal comodoPagina As Int16 = 1)
        Try
            ' Running Y in twips for this page. It is Int16 but is passed to ByRef Long
            ' parameters. VB converts the value on the way in and copies the result back when each
            ' call returns, so the helpers' moves are seen here.
            Dim SalvaY As Int16
            Dim Ritorno As Int16
            Dim campo_stampa As campo_stampa

            MargineAnteprima = MargineLeft
            ' Each page starts at the top margin. The page height computed next converts
            ' e.PageBounds.Height, in hundredths of an inch, to twips at 14.4 per hundredth. An A4
            ' height of 1169 gives 16833.6, stored as 16834 in the Integer.
            SalvaY = MargineTop

            ' Altezza Pagina
            AltezzaPagina = e.PageBounds.Height * 14.4 ' twips

            ' Stored in a module field because CodificaNominativo, two calls down, needs it and
            ' takes no such parameter.
            Provvisorio = FlagProvvisorio

            Dim i As Short

            ' Applies only on the first call of a sheet. A comodoPagina of 3 makes the footer read
            ' Pagina 3, then Pagina 4 on the next page. Later calls ignore the argument because
            ' Stampato is already True.
            If comodoPagina <> 1 AndAlso Stampato = False Then Pagine = comodoPagina

            ' The main block goes on the first page only. Stampato is set right after, so
            ' continuation pages skip it.
            If Stampato = False Then
                Ritorno = Testata_Scheda(rcNominativi, SalvaY, e)
                Stampato = True
            End If

            ' A Nothing array skips the section entirely. An empty array runs no iterations.
            If Not arrRappresentanti Is Nothing Then
                ' Starts at Indice1. That is 0 on the first page, and the first unprinted
                ' representative on later pages.
                For i = Indice1 To arrRappresentanti.Length - 1
                    Dim NomRappres As Long = arrRappresentanti(i)
                    Dettaglio1_Scheda(NomRappres, rcNominativi, SalvaY, e)

                    ' Fit test after each row: one more row, plus footer and bottom margin, must
                    ' still fit. On A4 (16834) this trips once SalvaY passes 16834 - 600 - 720 -
                    ' 240 = 15274.
                    If AltezzaPagina < SalvaY + MargineBot + AltezzaPiede + AltezzaRiga Then
                        ' Row i is already on this page, so the next page resumes at i + 1.
                        Indice1 = i + 1
                        e.HasMorePages = True
                        ' Jumps straight to the footer. Beneficial owners and the identification
                        ' block wait for later calls. Setting HasMorePages makes the print system
                        ' raise another PrintPage event.
                        GoTo StampaPiede
                    End If
                Next
                ' Reached only when the loop ends on its own. The For variable then holds one past
                ' the last value tried, so Indice1 parks beyond the array and later page calls run
                ' this loop zero times. With 3 representatives, Indice1 ends at 4.
                Indice1 = i + 1
            End If

            ' Same resume scheme as the representatives, driven by Indice2. The Else branch covers
            ' a Nothing array.
            If Not arrTitolariEffettivi Is Nothing Then
                For i = Indice2 To arrTitolariEffettivi.Length - 1
                    Dim TitEff As String = arrTitolariEffettivi(i)
                    ' The helper draws the banner once per sheet, then one row per name.
                    DettaglioTitolariEffettivi_Scheda(TitEff, rcNominativi, SalvaY, e)

                    If AltezzaPagina < SalvaY + MargineBot + AltezzaPiede + AltezzaRiga Then
                        ' On the next call the representatives loop runs first, but it draws
                        ' nothing because Indice1 is already past its array.
                        Indice2 = i + 1
                        e.HasMorePages = True
                        GoTo StampaPiede
                    End If
                Next
                ' As with the representatives, i is one past the end here, so Indice2 parks beyond
                ' the array.
                Indice2 = i + 1
            Else
                ' Without a list, a company whose TitolariEffettivi flag is non-empty still gets
                ' the banner. The call passes an empty name, which draws no row but reserves
                ' space: 600 twips the first time. The branch runs on each page call of the sheet,
                ' and once Stampato3 is True only 300 twips are reserved.
                If rcNominativi.Campi("Tipo") = "S" And rcNominativi.Campi("TitolariEffettivi") <> "" Then
                    DettaglioTitolariEffettivi_Scheda("", rcNominativi, SalvaY, e)
                End If
            End If

            ' The identification block must fit: 1400 twips beyond its start, plus footer and
            ' bottom margin. If it does not fit, only the footer is drawn, and the next call
            ' prints the block at the top of a fresh page. On A4 the break happens once SalvaY
            ' exceeds 16834 - 600 - 720 - 1400 = 14114.
            If AltezzaPagina < SalvaY + MargineBot + AltezzaPiede + 1400 Then
                e.HasMorePages = True
            Else
                ' Last part of the sheet. Once it is drawn, the sheet is complete on this page.
                Dettaglio2_Scheda(rcNominativi, SalvaY, e)

                e.HasMorePages = False

                ' Clearing the indexes and section flags lets the next sheet, in this job or
                ' another, start again from the header and the first rows. Pagine is reset after
                ' the footer.
                Indice1 = 0
                Indice2 = 0

                Stampato = False
                Stampato1 = False
                Stampato3 = False
            End If

' Reached both by fall-through and by each GoTo from a full page, so every page gets its footer.
StampaPiede:
            ' stampa numero pagina
            SalvaY = AltezzaPagina - AltezzaPiede - MargineBot
            ' The footer sits at a fixed distance from the page bottom. On A4 that is 16834 - 720
            ' - 600 = 15514, with the rule at 15874 and the text at 15994. Piede_Scheda sets
            ' SalvaY to 0 on return.
            Piede_Scheda(SalvaY, e)

            ' The footer has already shown the current number, so the increment applies to the
            ' next page. A finished sheet restarts at 1.
            If e.HasMorePages = False Then
                Pagine = 1
            Else
                Pagine = Pagine + 1
            End If

            ' Demo is a program-wide flag. When it is set, every page also receives a "VD" entry
            ' carrying only its tipo and the demonstration text.
            If Demo Then
                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "VD"
                campo_stampa.valore = "Versione Dimostrativa"
                Stampa.scrivi(campo_stampa, e)
            End If
        Catch ex As Exception
            ' The error is shown in the Errore form and not rethrown. The PrintPage handler
            ' returns normally, with whatever HasMorePages value had been set before the failure.
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub
#End Region

#Region " Testata Materiale "

    ''' <summary>
    ''' Draws the main record block from the current row of rcNominativi. It covers the title, the
    ''' person or company rows, the shared activity, address and contact rows, and, for a person,
    ''' the birth and identity-document rows. salvay enters as the block's top and leaves as its
    ''' bottom, taken from the closing "PO" entry. The company branch also sets Label2.
    ''' </summary>
    Private Function Testata_Scheda(ByVal rcNominativi As Recordset, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Object
        Try
            Dim Ritorno As Object
            Dim campo_stampa As campo_stampa
            Dim AmpiezzaDinamica As Int16
            Dim SQL As String
            Dim rcTabella As Recordset
            Dim Stato As String

            ' intestazione
            Ritorno = Stampa.pulisci(campo_stampa)
            ' The first entry of the sheet has tipo "IP" and carries only fontn "1". It comes
            ' before all positioned entries.
            campo_stampa.tipo = "IP"
            campo_stampa.fontn = "1"
            Stampa.scrivi(campo_stampa, e)


            ' Every entry follows the same steps: Stampa.pulisci on campo_stampa, then its
            ' position, size, font and other properties, then scrivi. posx is an offset from the
            ' left margin and posy an offset from salvay. Rows of this block sit 480 twips apart:
            ' 60, 540, 1020, 1500, 1980.
            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 60 + salvay
            campo_stampa.lar = 10650
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "S"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "C"
            campo_stampa.valore = "NOMINATIVO"
            ' retino is "S" on this title and on the later section banners. The subtitle just
            ' below sets "N".
            campo_stampa.retino = "S"
            Stampa.scrivi(campo_stampa, e)

            ' The comparison is upper-cased, so "p" also counts. Any other Tipo, "S" or not, takes
            ' the company branch.
            If UCase(rcNominativi.Campi("Tipo")) = "P" Then
                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 540 + salvay
                campo_stampa.lar = 10650
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "S"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "C"
                campo_stampa.valore = "PERSONA FISICA"
                campo_stampa.retino = "N"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 2500
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Nome"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 1300 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 2000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = Convertnulls(rcNominativi.Campi("Nome"), "")
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 5000 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 2500
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Cognome"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 5750 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 2000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "D"
                campo_stampa.valore = Convertnulls(rcNominativi.Campi("Cognome"), "")
                Stampa.scrivi(campo_stampa, e)

                ' Height of the type-specific rows, added to salvay after the If. The two values
                ' differ by 960, the same as the gap between each branch's last row (1980 - 1020).
                ' So the first shared row lands 420 below the last branch row in both cases: 540 +
                ' 900 - 1020 = 540 + 1860 - 1980 = 420.
                AmpiezzaDinamica = 900
            Else
                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 540 + salvay
                campo_stampa.lar = 10650
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "S"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "C"
                campo_stampa.valore = "SOCIETA'"
                campo_stampa.retino = "N"
                Stampa.scrivi(campo_stampa, e)


                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 10000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Tipo"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 1800 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 8850
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = ""
                Dim Label As String
                Label = ""
                ' The upper-cased TipoSocietà picks three things: the text on this row, Label for
                ' the name row below, and Label2 for the representatives banner. An unmatched or
                ' empty code leaves the text and Label empty and Label2 unchanged.
                Select Case UCase(Convertnulls(rcNominativi.Campi("TipoSocietà"), ""))
                    Case "NS"
                        campo_stampa.valore = ""
                        Label = "Ragione Sociale"
                        Label2 = "Rappresentanti Società"
                    ' IB is the only case with its own representatives caption. Dettaglio2_Scheda
                    ' also keys on IB to print the ABI and CAB fields.
                    Case "IB"
                        campo_stampa.valore = "Istituto Bancario"
                        Label = "Banca/Agenzia"
                        Label2 = "Persona autorizzata alla firma"
                    Case "SL"
                        campo_stampa.valore = "Società di leasing"
                        Label = "Società/Agenzia"
                        Label2 = "Rappresentanti Società"
                    Case "SP"
                        campo_stampa.valore = "Società che eroga prestiti"
                        Label = "Società/Agenzia"
                        Label2 = "Rappresentanti Società"
                    Case "SG"
                        campo_stampa.valore = "Società che presta garanzie"
                        Label = "Società/Agenzia"
                        Label2 = "Rappresentanti Società"
                End Select
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 1500 + salvay
                campo_stampa.lar = 1800
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = Label
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 1800 + MargineAnteprima
                campo_stampa.posy = 1500 + salvay
                campo_stampa.lar = 8850
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = Convertnulls(rcNominativi.Campi("RagioneSociale1"), "")
                ' The second part is added, with a single space, only when it is non-empty. A
                ' one-part name therefore carries no trailing space.
                If Convertnulls(rcNominativi.Campi("RagioneSociale2"), "") <> "" Then
                    campo_stampa.valore = campo_stampa.valore & " " & Convertnulls(rcNominativi.Campi("RagioneSociale2"), "")
                End If
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 1980 + salvay
                campo_stampa.lar = 2500
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Forma Societaria"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 1800 + MargineAnteprima
                campo_stampa.posy = 1980 + salvay
                campo_stampa.lar = 6000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = ""
                ' The code is concatenated into the SQL as a number, and a null field becomes 0 in
                ' the query. When no row matches, the field stays empty.
                SQL = "SELECT * FROM FormaSocietaria WHERE Codice = " & Convertnulls(rcNominativi.Campi("FormaSocietaria"), 0)
                rcTabella = DBMain.OpenRecordset(SQL, "")
                If Not rcTabella.Eof Then
                    ' Printed as the upper-cased Tipo, then " - ", then Descrizione.
                    campo_stampa.valore = UCase(Convertnulls(rcTabella.Campi("Tipo"), "")) & " - " & Convertnulls(rcTabella.Campi("Descrizione"), "")
                End If
                ' Each lookup closes its recordset before rcTabella is reused for the next query.
                rcTabella.Close()
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 7000 + MargineAnteprima
                campo_stampa.posy = 1980 + salvay
                campo_stampa.lar = 2500
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Data Costituzione"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 8700 + MargineAnteprima
                campo_stampa.posy = 1980 + salvay
                campo_stampa.lar = 2000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = ""
                ' IsDate screens out nulls and non-dates, which leave the field empty. Valid dates
                ' print as dd/MM/yyyy.
                If IsDate(rcNominativi.Campi("DataCostituzioneSocietà")) Then campo_stampa.valore = Format(rcNominativi.Campi("DataCostituzioneSocietà"), "dd/MM/yyyy")
                Stampa.scrivi(campo_stampa, e)

                AmpiezzaDinamica = 1860
            End If

            ' questo è stato l'unico modo che ho trovato per poter spostare l'attività successiva alla spalla
            ' in base al tipo di attività
            salvay = salvay + AmpiezzaDinamica

            ' From here, offsets are relative to the shifted salvay. Starting from the top margin
            ' of 200, a person's salvay is 1100 and a company's is 2060, so Tipologia 1 prints at
            ' 1640 or 2600.
            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 540 + salvay
            campo_stampa.lar = 2500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Tipologia 1"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            ' This "ME" entry is 720 high, three 240 rows. Tipologia 2 therefore starts 960 lower,
            ' 240 below the end of this box.
            campo_stampa.tipo = "ME"
            campo_stampa.posx = 1300 + MargineAnteprima
            campo_stampa.posy = 540 + salvay
            campo_stampa.lar = 9350
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 720
            campo_stampa.alli = "S"
            campo_stampa.valore = ""
            ' TipologiaOperatore1 is looked up in TipiOperatori, and only Descrizione is shown.
            SQL = "SELECT * FROM TipiOperatori WHERE Codice = " & Convertnulls(rcNominativi.Campi("TipologiaOperatore1"), 0)
            rcTabella = DBMain.OpenRecordset(SQL, "")
            If Not rcTabella.Eof Then campo_stampa.valore = Convertnulls(rcTabella.Campi("Descrizione"), "")
            rcTabella.Close()
            Stampa.scrivi(campo_stampa, e)


            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 1500 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Tipologia 2"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "ME"
            campo_stampa.posx = 1300 + MargineAnteprima
            campo_stampa.posy = 1500 + salvay
            campo_stampa.lar = 9350
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 720
            campo_stampa.alli = "S"
            campo_stampa.valore = ""
            SQL = "SELECT * FROM TipiOperatori WHERE Codice = " & Convertnulls(rcNominativi.Campi("TipologiaOperatore2"), 0)
            rcTabella = DBMain.OpenRecordset(SQL, "")
            If Not rcTabella.Eof Then campo_stampa.valore = Convertnulls(rcTabella.Campi("Descrizione"), "")
            rcTabella.Close()
            Stampa.scrivi(campo_stampa, e)

            ' Second shift, sized to the two tall boxes. Tipologia 2 ends at 1500 + 720 = 2220 on
            ' the old base. Indirizzo at 1500 on the new base is 2460 on the old base, which
            ' leaves a 240 gap.
            salvay = salvay + 960

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 1500 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Indirizzo"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 1300 + MargineAnteprima
            campo_stampa.posy = 1500 + salvay
            campo_stampa.lar = 6000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = Convertnulls(rcNominativi.Campi("Indirizzo"), "")
            If campo_stampa.valore <> "" Then
                ' The address gets a suffix only when it is present. TipoIndirizzo "DO", in any
                ' case, gives Domicilio; any other value gives Residenza.
                campo_stampa.valore = campo_stampa.valore & " (" & IIf(UCase(rcNominativi.Campi("TipoIndirizzo")) = "DO", "Domicilio", "Residenza") & ")"
            End If
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 8400 + MargineAnteprima
            campo_stampa.posy = 1500 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "CAP"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 9000 + MargineAnteprima
            campo_stampa.posy = 1500 + salvay
            campo_stampa.lar = 2500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = Convertnulls(rcNominativi.Campi("Cap"), "")
            Stampa.scrivi(campo_stampa, e)


            ' The residence state decides the next row. Italy shows Provincia and Comune from
            ' lookups. Any other state that is found shows Città from ComuneEstero. No match shows
            ' neither.
            SQL = "SELECT * FROM PaesiEsteri WHERE CodiceUIC = " & Convertnulls(rcNominativi.Campi("Stato"), 0)
            rcTabella = DBMain.OpenRecordset(SQL, "")
            If Not rcTabella.Eof Then
                Stato = Convertnulls(rcTabella.Campi("Descrizione"), "")
                ' Matches on the upper-cased description text, not on a code.
                If UCase(Stato) = "ITALIA" Then

                    Ritorno = Stampa.pulisci(campo_stampa)
                    campo_stampa.tipo = "LA"
                    campo_stampa.posx = 0 + MargineAnteprima
                    campo_stampa.posy = 1980 + salvay
                    campo_stampa.lar = 2000
                    campo_stampa.fontn = "Tahoma"
                    campo_stampa.fonts = 10
                    campo_stampa.fontb = "N"
                    campo_stampa.fonti = "N"
                    campo_stampa.fontu = "N"
                    campo_stampa.cont = "N"
                    campo_stampa.spessc = 0
                    campo_stampa.alt = 240
                    campo_stampa.alli = "S"
                    campo_stampa.valore = "Provincia"
                    Stampa.scrivi(campo_stampa, e)

                    Ritorno = Stampa.pulisci(campo_stampa)
                    campo_stampa.tipo = "TE"
                    campo_stampa.posx = 1300 + MargineAnteprima
                    campo_stampa.posy = 1980 + salvay
                    campo_stampa.lar = 1500
                    campo_stampa.fontn = "Tahoma"
                    campo_stampa.fonts = 10
                    campo_stampa.fontb = "S"
                    campo_stampa.fonti = "N"
                    campo_stampa.fontu = "N"
                    campo_stampa.cont = "N"
                    campo_stampa.spessc = 1
                    campo_stampa.alt = 240
                    campo_stampa.alli = "S"
                    campo_stampa.valore = ""
                    SQL = "SELECT * FROM Provincie WHERE Codice = " & Convertnulls(rcNominativi.Campi("Provincia"), 0)
                    ' The PaesiEsteri recordset is closed before rcTabella is pointed at the
                    ' Provincie query.
                    rcTabella.Close()
                    rcTabella = DBMain.OpenRecordset(SQL, "")
                    If Not rcTabella.Eof Then campo_stampa.valore = Convertnulls(rcTabella.Campi("Sigla"), "")
                    rcTabella.Close()
                    Stampa.scrivi(campo_stampa, e)

                    Ritorno = Stampa.pulisci(campo_stampa)
                    campo_stampa.tipo = "LA"
                    campo_stampa.posx = 1800 + MargineAnteprima
                    campo_stampa.posy = 1980 + salvay
                    campo_stampa.lar = 2000
                    campo_stampa.fontn = "Tahoma"
                    campo_stampa.fonts = 10
                    campo_stampa.fontb = "N"
                    campo_stampa.fonti = "N"
                    campo_stampa.fontu = "N"
                    campo_stampa.cont = "N"
                    campo_stampa.spessc = 0
                    campo_stampa.alt = 240
                    campo_stampa.alli = "S"
                    campo_stampa.valore = "Comune"
                    Stampa.scrivi(campo_stampa, e)

                    ' The Provincie recordset was already closed just above, so rcTabella can be
                    ' reopened directly. The Comune value entry is filled here but drawn only
                    ' after the If, by the scrivi that follows rcTabella.Close().
                    rcTabella = DBMain.OpenRecordset("SELECT Descrizione FROM Comuni WHERE Codice = " & Convertnulls(rcNominativi.Campi("Comune"), 0), "")
                    If Not rcTabella.Eof Then
                        Ritorno = Stampa.pulisci(campo_stampa)
                        campo_stampa.tipo = "TE"
                        campo_stampa.posx = 2700 + MargineAnteprima
                        campo_stampa.posy = 1980 + salvay
                        campo_stampa.lar = 6500
                        campo_stampa.fontn = "Tahoma"
                        campo_stampa.fonts = 10
                        campo_stampa.fontb = "S"
                        campo_stampa.fonti = "N"
                        campo_stampa.fontu = "N"
                        campo_stampa.cont = "N"
                        campo_stampa.spessc = 1
                        campo_stampa.alt = 240
                        campo_stampa.alli = "S"
                        campo_stampa.valore = Convertnulls(rcTabella.Campi("Descrizione"), "")
                    End If

                Else
                    ' Foreign address: the city is free text from ComuneEstero, with no lookup. It
                    ' is also drawn only after the If.
                    Ritorno = Stampa.pulisci(campo_stampa)
                    campo_stampa.tipo = "LA"
                    campo_stampa.posx = 0 + MargineAnteprima
                    campo_stampa.posy = 1980 + salvay
                    campo_stampa.lar = 1300
                    campo_stampa.fontn = "Tahoma"
                    campo_stampa.fonts = 10
                    campo_stampa.fontb = "N"
                    campo_stampa.fonti = "N"
                    campo_stampa.fontu = "N"
                    campo_stampa.cont = "N"
                    campo_stampa.spessc = 0
                    campo_stampa.alt = 240
                    campo_stampa.alli = "S"
                    campo_stampa.valore = "Città"
                    Stampa.scrivi(campo_stampa, e)

                    Ritorno = Stampa.pulisci(campo_stampa)
                    campo_stampa.tipo = "TE"
                    campo_stampa.posx = 1300 + MargineAnteprima
                    campo_stampa.posy = 1980 + salvay
                    campo_stampa.lar = 6500
                    campo_stampa.fontn = "Tahoma"
                    campo_stampa.fonts = 10
                    campo_stampa.fontb = "S"
                    campo_stampa.fonti = "N"
                    campo_stampa.fontu = "N"
                    campo_stampa.cont = "N"
                    campo_stampa.spessc = 1
                    campo_stampa.alt = 240
                    campo_stampa.alli = "S"
                    campo_stampa.valore = Convertnulls(rcNominativi.Campi("ComuneEstero"), "")
                End If
            End If
            ' Closes the last recordset opened above: Comuni for Italy, otherwise the PaesiEsteri
            ' one.
            rcTabella.Close()
            ' Draws the Comune or Città value built in the branches. If the Comuni lookup found
            ' nothing, or no state matched, campo_stampa still holds the last entry built earlier
            ' (the Comune label or the CAP value). That entry is then drawn again at its own
            ' position.
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 6800 + MargineAnteprima
            campo_stampa.posy = 1980 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Stato"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 7500 + MargineAnteprima
            campo_stampa.posy = 1980 + salvay
            campo_stampa.lar = 6500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            ' Stato holds the residence state's description. It stays Nothing when no PaesiEsteri
            ' row matched.
            campo_stampa.valore = Stato
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 2460 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Partita IVA"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 1300 + MargineAnteprima
            campo_stampa.posy = 2460 + salvay
            campo_stampa.lar = 6500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = Convertnulls(rcNominativi.Campi("PartitaIva"), "")
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 2940 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Telefoni"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 1300 + MargineAnteprima
            campo_stampa.posy = 2940 + salvay
            campo_stampa.lar = 6500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = Convertnulls(rcNominativi.Campi("Telefono1"), "")
            ' The second landline is appended after " - " only when it is non-empty.
            If Convertnulls(rcNominativi.Campi("Telefono2"), "") <> "" Then
                campo_stampa.valore = campo_stampa.valore & " - " & Convertnulls(rcNominativi.Campi("Telefono2"), "")
            End If
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 6800 + MargineAnteprima
            campo_stampa.posy = 2940 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Cellulari"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 7500 + MargineAnteprima
            campo_stampa.posy = 2940 + salvay
            campo_stampa.lar = 6500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = Convertnulls(rcNominativi.Campi("Cellulare"), "")
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 3420 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Fax"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 1300 + MargineAnteprima
            campo_stampa.posy = 3420 + salvay
            campo_stampa.lar = 6500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = Convertnulls(rcNominativi.Campi("Fax"), "")
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 3800 + MargineAnteprima
            campo_stampa.posy = 3420 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "E-mail"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 4500 + MargineAnteprima
            campo_stampa.posy = 3420 + salvay
            campo_stampa.lar = 6500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = Convertnulls(rcNominativi.Campi("Email"), "")
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 3900 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Annotazioni"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "ME"
            campo_stampa.posx = 1300 + MargineAnteprima
            campo_stampa.posy = 3900 + salvay
            campo_stampa.lar = 9350
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 700
            campo_stampa.alli = "S"
            ' The annotations box is 700 high, ending 4600 below this salvay. For a company the
            ' block then ends with the "PO" at 4800.
            campo_stampa.valore = Convertnulls(rcNominativi.Campi("Annotazioni"), "")
            Stampa.scrivi(campo_stampa, e)

            ' Person-only rows sit on a base 4320 further down. Nato il, at 540, lands at 4860 on
            ' the old base, 260 below the end of the annotations box.
            If UCase(rcNominativi.Campi("Tipo")) = "P" Then
                salvay = salvay + 4320

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 540 + salvay
                campo_stampa.lar = 2500
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Nato il"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 1300 + MargineAnteprima
                campo_stampa.posy = 540 + salvay
                campo_stampa.lar = 2000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = ""
                If IsDate(rcNominativi.Campi("Natoil")) Then campo_stampa.valore = Format(rcNominativi.Campi("Natoil"), "dd/MM/yyyy")
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 1200
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Sesso"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 1300 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 2000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = ""
                ' Sesso is stored as "1" or "2". Anything else, including empty, leaves the field
                ' blank.
                Select Case Convertnulls(rcNominativi.Campi("Sesso"), "")
                    Case "1"
                        campo_stampa.valore = "Maschio"
                    Case "2"
                        campo_stampa.valore = "Femmina"
                End Select
                Stampa.scrivi(campo_stampa, e)

                ' Cleared because Stato still holds the residence state. Without this, a birth
                ' state that is not found would print the residence state.
                Stato = ""
                SQL = "SELECT * FROM PaesiEsteri WHERE CodiceUIC = " & Convertnulls(rcNominativi.Campi("StatoNascita"), 0)
                rcTabella = DBMain.OpenRecordset(SQL, "")
                If Not rcTabella.Eof Then
                    Stato = Convertnulls(rcTabella.Campi("Descrizione"), "")
                    If UCase(Stato) = "ITALIA" Then
                        Ritorno = Stampa.pulisci(campo_stampa)
                        campo_stampa.tipo = "LA"
                        campo_stampa.posx = 2800 + MargineAnteprima
                        campo_stampa.posy = 540 + salvay
                        campo_stampa.lar = 2000
                        campo_stampa.fontn = "Tahoma"
                        campo_stampa.fonts = 10
                        campo_stampa.fontb = "N"
                        campo_stampa.fonti = "N"
                        campo_stampa.fontu = "N"
                        campo_stampa.cont = "N"
                        campo_stampa.spessc = 0
                        campo_stampa.alt = 240
                        campo_stampa.alli = "S"
                        campo_stampa.valore = "Provincia"
                        Stampa.scrivi(campo_stampa, e)

                        Ritorno = Stampa.pulisci(campo_stampa)
                        campo_stampa.tipo = "LA"
                        campo_stampa.posx = 4500 + MargineAnteprima
                        campo_stampa.posy = 540 + salvay
                        campo_stampa.lar = 2000
                        campo_stampa.fontn = "Tahoma"
                        campo_stampa.fonts = 10
                        campo_stampa.fontb = "N"
                        campo_stampa.fonti = "N"
                        campo_stampa.fontu = "N"
                        campo_stampa.cont = "N"
                        campo_stampa.spessc = 0
                        campo_stampa.alt = 240
                        campo_stampa.alli = "S"
                        campo_stampa.valore = "Comune di Nascita"
                        Stampa.scrivi(campo_stampa, e)

                        rcTabella.Close()
                        ' This Comuni query also returns Provincia, the province code of the birth
                        ' comune itself. It is used below for the sigla.
                        rcTabella = DBMain.OpenRecordset("SELECT Descrizione, Provincia FROM Comuni WHERE Codice = " & Convertnulls(rcNominativi.Campi("ComuneNascita"), 0), "")
                        If Not rcTabella.Eof Then
                            Ritorno = Stampa.pulisci(campo_stampa)
                            campo_stampa.tipo = "TE"
                            campo_stampa.posx = 6200 + MargineAnteprima
                            campo_stampa.posy = 540 + salvay
                            campo_stampa.lar = 4450
                            campo_stampa.fontn = "Tahoma"
                            campo_stampa.fonts = 10
                            campo_stampa.fontb = "S"
                            campo_stampa.fonti = "N"
                            campo_stampa.fontu = "N"
                            campo_stampa.cont = "N"
                            campo_stampa.spessc = 1
                            campo_stampa.alt = 240
                            campo_stampa.alli = "S"
                            campo_stampa.valore = Convertnulls(rcTabella.Campi("Descrizione"), "")
                            Stampa.scrivi(campo_stampa, e)

                            Ritorno = Stampa.pulisci(campo_stampa)
                            campo_stampa.tipo = "TE"
                            campo_stampa.posx = 3800 + MargineAnteprima
                            campo_stampa.posy = 540 + salvay
                            campo_stampa.lar = 1500
                            campo_stampa.fontn = "Tahoma"
                            campo_stampa.fonts = 10
                            campo_stampa.fontb = "S"
                            campo_stampa.fonti = "N"
                            campo_stampa.fontu = "N"
                            campo_stampa.cont = "N"
                            campo_stampa.spessc = 1
                            campo_stampa.alt = 240
                            campo_stampa.alli = "S"
                            campo_stampa.valore = ""
                            ' The SQL is built from the Comuni row before that recordset is closed
                            ' on the next line. rcTabella is then reused for Provincie.
                            SQL = "SELECT * FROM Provincie WHERE Codice = " & Convertnulls(rcTabella.Campi("Provincia"), 0)
                            rcTabella.Close()
                            rcTabella = DBMain.OpenRecordset(SQL, "")
                            ' The Provincie recordset stays open here. The Close after the outer
                            ' If releases it.
                            If Not rcTabella.Eof Then campo_stampa.valore = Convertnulls(rcTabella.Campi("Sigla"), "")
                            Stampa.scrivi(campo_stampa, e)
                        End If
                    Else
                        ' Foreign birth: the label spans 6150, and the city is free text from
                        ' ComuneNascitaEstero.
                        Ritorno = Stampa.pulisci(campo_stampa)
                        campo_stampa.tipo = "LA"
                        campo_stampa.posx = 4500 + MargineAnteprima
                        campo_stampa.posy = 540 + salvay
                        campo_stampa.lar = 6150
                        campo_stampa.fontn = "Tahoma"
                        campo_stampa.fonts = 10
                        campo_stampa.fontb = "N"
                        campo_stampa.fonti = "N"
                        campo_stampa.fontu = "N"
                        campo_stampa.cont = "N"
                        campo_stampa.spessc = 0
                        campo_stampa.alt = 240
                        campo_stampa.alli = "S"
                        campo_stampa.valore = "Città di Nascita"
                        Stampa.scrivi(campo_stampa, e)

                        Ritorno = Stampa.pulisci(campo_stampa)
                        campo_stampa.tipo = "TE"
                        campo_stampa.posx = 6200 + MargineAnteprima
                        campo_stampa.posy = 540 + salvay
                        campo_stampa.lar = 4450
                        campo_stampa.fontn = "Tahoma"
                        campo_stampa.fonts = 10
                        campo_stampa.fontb = "S"
                        campo_stampa.fonti = "N"
                        campo_stampa.fontu = "N"
                        campo_stampa.cont = "N"
                        campo_stampa.spessc = 1
                        campo_stampa.alt = 240
                        campo_stampa.alli = "S"
                        campo_stampa.valore = Convertnulls(rcNominativi.Campi("ComuneNascitaEstero"), "")
                        Stampa.scrivi(campo_stampa, e)
                    End If
                End If
                ' Closes whichever recordset is current: Provincie or Comuni when born in Italy,
                ' otherwise PaesiEsteri.
                rcTabella.Close()
                ' Writes campo_stampa a second time. It still holds the last entry built above
                ' (the Sesso value when no state matched), so that entry is drawn again in the
                ' same place.
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 2800 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 2000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Stato"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 3500 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 3300
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                ' Birth state, or empty when StatoNascita matched no row.
                campo_stampa.valore = Stato
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 6900 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 2000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Codice Fiscale"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 8300 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 2500
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = Convertnulls(rcNominativi.Campi("CodiceFiscale"), "")
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 1500 + salvay
                campo_stampa.lar = 3000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Documento Identificativo"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 1980 + salvay
                campo_stampa.lar = 2000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Tipo"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 1300 + MargineAnteprima
                campo_stampa.posy = 1980 + salvay
                campo_stampa.lar = 2500
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = ""
                ' TipoDocumento is a text key. It is quoted, and any single quote inside it is
                ' doubled so it stays within the SQL literal.
                SQL = "SELECT * FROM TipiDocumento WHERE Codice = '" & Replace(Convertnulls(rcNominativi.Campi("TipoDocumento"), ""), "'", "''") & "'"
                rcTabella = DBMain.OpenRecordset(SQL, "")
                If Not rcTabella.Eof Then campo_stampa.valore = Convertnulls(rcTabella.Campi("Descrizione"), "")
                rcTabella.Close()
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 3800 + MargineAnteprima
                campo_stampa.posy = 1980 + salvay
                campo_stampa.lar = 2000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "N°"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 4100 + MargineAnteprima
                campo_stampa.posy = 1980 + salvay
                campo_stampa.lar = 2500
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = Convertnulls(rcNominativi.Campi("NumeroDocumento"), "")
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 8100 + MargineAnteprima
                campo_stampa.posy = 1980 + salvay
                campo_stampa.lar = 2000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Data Rilascio"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 9300 + MargineAnteprima
                campo_stampa.posy = 1980 + salvay
                campo_stampa.lar = 2500
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = ""
                If IsDate(rcNominativi.Campi("DataRilascioDocumento")) Then campo_stampa.valore = Format(rcNominativi.Campi("DataRilascioDocumento"), "dd/MM/yyyy")
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 2460 + salvay
                campo_stampa.lar = 2000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Rilasciato da"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 1300 + MargineAnteprima
                campo_stampa.posy = 2460 + salvay
                campo_stampa.lar = 2500
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = Convertnulls(rcNominativi.Campi("DocumentoRilasciatoDa"), "")
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 3800 + MargineAnteprima
                campo_stampa.posy = 2460 + salvay
                campo_stampa.lar = 2000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "di"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 4100 + MargineAnteprima
                campo_stampa.posy = 2460 + salvay
                campo_stampa.lar = 2500
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = ""
                ' The LEFT JOIN keeps a comune whose province code has no Provincie row. The value
                ' prints as Descrizione followed by the sigla in parentheses.
                rcTabella = DBMain.OpenRecordset("SELECT Comuni.Descrizione, Provincie.Sigla FROM Comuni LEFT JOIN Provincie ON Comuni.Provincia = Provincie.Codice WHERE Comuni.Codice = " & Convertnulls(rcNominativi.Campi("DocumentoRilasciatodalComune"), 0), "")
                If Not rcTabella.Eof Then
                    campo_stampa.valore = Convertnulls(rcTabella.Campi("Descrizione"), "") & " (" & Convertnulls(rcTabella.Campi("Sigla"), "") & ")"
                End If
                rcTabella.Close()
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 8100 + MargineAnteprima
                campo_stampa.posy = 2460 + salvay
                campo_stampa.lar = 2000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = "Valido fino a"
                Stampa.scrivi(campo_stampa, e)

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 9300 + MargineAnteprima
                campo_stampa.posy = 2460 + salvay
                campo_stampa.lar = 2500
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = ""
                If IsDate(rcNominativi.Campi("ValidoFinoA")) Then campo_stampa.valore = Format(rcNominativi.Campi("ValidoFinoA"), "dd/MM/yyyy")
                Stampa.scrivi(campo_stampa, e)
            End If

            Ritorno = Stampa.pulisci(campo_stampa)
            ' Closing marker for the block: 2640 on the person base, or 4800 on the shared base.
            ' From a top margin of 200, a company's block ends at 3020 + 4800 = 7820 and a
            ' person's at 6380 + 2640 = 9020.
            Select Case UCase(rcNominativi.Campi("Tipo"))
                Case "P"
                    campo_stampa.posy = 2640 + salvay
                Case Else
                    campo_stampa.posy = 4800 + salvay
            End Select
            ' A "PO" entry is given only tipo and posy. After scrivi, its posy is copied into
            ' salvay. Every drawing section in this module ends this way.
            campo_stampa.tipo = "PO"
            Stampa.scrivi(campo_stampa, e)
            salvay = campo_stampa.posy
        Catch ex As Exception
            ' As in every helper here, the exception is caught inside, so the function returns
            ' normally. The caller's SalvaY receives salvay as it stood at the failure, and
            ' drawing continues with the next section.
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Draws one representative. Before the first one it draws the Label2 banner. Then it draws a
    ''' single framed row with the text built by CodificaNominativo, and ends with a "PO" entry that
    ''' sets salvay to the row's end.
    ''' </summary>
    Private Function Dettaglio1_Scheda(ByVal Nominativo As Long, ByVal rcNominativi As Recordset, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Object
        Try

            Dim Ritorno As Object
            Dim campo_stampa As campo_stampa

            If Stampato1 = False Then
                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 0 + salvay
                campo_stampa.lar = 10650
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "S"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "C"
                ' Caption chosen by Testata_Scheda from TipoSocietà, for example the signatory
                ' caption for an IB company.
                campo_stampa.valore = Label2
                campo_stampa.retino = "S"
                Stampa.scrivi(campo_stampa, e)
            End If

            ' Small gap before each row, whether or not the banner was drawn.
            salvay = salvay + 60

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 0 + MargineAnteprima
            ' On the first row, this sits below the 240-high banner. Afterwards it is flush with
            ' salvay.
            campo_stampa.posy = IIf(Stampato1 = False, 240, 0) + salvay
            campo_stampa.lar = 10650
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "S"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            ' Nominativo is the representative's ID. Codice and Progressivo come from the main
            ' record and select the detail row that holds the conferred power.
            campo_stampa.valore = CodificaNominativo(Nominativo, rcNominativi.Campi("Codice"), rcNominativi.Campi("Progressivo"))
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            ' Advance per row: the first, with its banner, moves salvay by 60 + 480 = 540 (from
            ' 7820 to 8360). Each later row moves it by 60 + 240 = 300.
            If Stampato1 = False Then
                campo_stampa.posy = 480 + salvay
            Else
                campo_stampa.posy = 240 + salvay
            End If
            campo_stampa.tipo = "PO"
            Stampa.scrivi(campo_stampa, e)


            salvay = campo_stampa.posy

            ' Set after the first row and kept across pages, so continuation pages do not repeat
            ' the banner. It is cleared when the sheet completes or by
            ' FineStampaStampaSchedaNominativo.
            Stampato1 = True
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Draws the closing identification rows: activity type, registration codes by company type,
    ''' identification date and collaborator, and identification type. Rows sit at 0, 440 and 920 on
    ''' the shifted base. The block ends 240 + 1400 = 1640 below the salvay it received.
    ''' </summary>
    Private Function Dettaglio2_Scheda(ByVal rcNominativi As Recordset, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Object
        Try
            Dim Ritorno As Object
            Dim campo_stampa As campo_stampa

            salvay = salvay + 240

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 0 + salvay
            campo_stampa.lar = 2500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Tipo Attività"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 1800 + MargineAnteprima
            campo_stampa.posy = 0 + salvay
            campo_stampa.lar = 5800
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = Convertnulls(rcNominativi.Campi("TipoAttività"), "")
            Stampa.scrivi(campo_stampa, e)

            ' Only IB adds ABI and CAB. SL and SP add a single registration number. Every other
            ' code, including an empty one for persons, adds nothing to this row.
            Select Case UCase(Convertnulls(rcNominativi.Campi("TipoSocietà"), ""))
                Case "IB"
                    Ritorno = Stampa.pulisci(campo_stampa)
                    campo_stampa.tipo = "LA"
                    campo_stampa.posx = 8000 + MargineAnteprima
                    campo_stampa.posy = 0 + salvay
                    campo_stampa.lar = 400
                    campo_stampa.fontn = "Tahoma"
                    campo_stampa.fonts = 10
                    campo_stampa.fontb = "N"
                    campo_stampa.fonti = "N"
                    campo_stampa.fontu = "N"
                    campo_stampa.cont = "N"
                    campo_stampa.spessc = 0
                    campo_stampa.alt = 240
                    campo_stampa.alli = "S"
                    campo_stampa.valore = "ABI"
                    Stampa.scrivi(campo_stampa, e)

                    Ritorno = Stampa.pulisci(campo_stampa)
                    campo_stampa.tipo = "TE"
                    campo_stampa.posx = 8400 + MargineAnteprima
                    campo_stampa.posy = 0 + salvay
                    campo_stampa.lar = 1000
                    campo_stampa.fontn = "Tahoma"
                    campo_stampa.fonts = 10
                    campo_stampa.fontb = "S"
                    campo_stampa.fonti = "N"
                    campo_stampa.fontu = "N"
                    campo_stampa.cont = "N"
                    campo_stampa.spessc = 1
                    campo_stampa.alt = 240
                    campo_stampa.alli = "S"
                    campo_stampa.valore = Convertnulls(rcNominativi.Campi("ABINumeroIscrizione"), "")
                    Stampa.scrivi(campo_stampa, e)

                    Ritorno = Stampa.pulisci(campo_stampa)
                    campo_stampa.tipo = "LA"
                    campo_stampa.posx = 9400 + MargineAnteprima
                    campo_stampa.posy = 0 + salvay
                    campo_stampa.lar = 400
                    campo_stampa.fontn = "Tahoma"
                    campo_stampa.fonts = 10
                    campo_stampa.fontb = "N"
                    campo_stampa.fonti = "N"
                    campo_stampa.fontu = "N"
                    campo_stampa.cont = "N"
                    campo_stampa.spessc = 0
                    campo_stampa.alt = 240
                    campo_stampa.alli = "S"
                    campo_stampa.valore = "CAB"
                    Stampa.scrivi(campo_stampa, e)

                    Ritorno = Stampa.pulisci(campo_stampa)
                    campo_stampa.tipo = "TE"
                    campo_stampa.posx = 9800 + MargineAnteprima
                    campo_stampa.posy = 0 + salvay
                    campo_stampa.lar = 1000
                    campo_stampa.fontn = "Tahoma"
                    campo_stampa.fonts = 10
                    campo_stampa.fontb = "S"
                    campo_stampa.fonti = "N"
                    campo_stampa.fontu = "N"
                    campo_stampa.cont = "N"
                    campo_stampa.spessc = 1
                    campo_stampa.alt = 240
                    campo_stampa.alli = "S"
                    campo_stampa.valore = Convertnulls(rcNominativi.Campi("CAB"), "")
                    Stampa.scrivi(campo_stampa, e)
                Case "SL", "SP"
                    Ritorno = Stampa.pulisci(campo_stampa)
                    campo_stampa.tipo = "LA"
                    campo_stampa.posx = 7800 + MargineAnteprima
                    campo_stampa.posy = 0 + salvay
                    campo_stampa.lar = 2500
                    campo_stampa.fontn = "Tahoma"
                    campo_stampa.fonts = 10
                    campo_stampa.fontb = "N"
                    campo_stampa.fonti = "N"
                    campo_stampa.fontu = "N"
                    campo_stampa.cont = "N"
                    campo_stampa.spessc = 0
                    campo_stampa.alt = 240
                    campo_stampa.alli = "S"
                    campo_stampa.valore = "N° iscrizione UIF"
                    Stampa.scrivi(campo_stampa, e)

                    Ritorno = Stampa.pulisci(campo_stampa)
                    campo_stampa.tipo = "TE"
                    campo_stampa.posx = 9200 + MargineAnteprima
                    campo_stampa.posy = 0 + salvay
                    campo_stampa.lar = 1500
                    campo_stampa.fontn = "Tahoma"
                    campo_stampa.fonts = 10
                    campo_stampa.fontb = "S"
                    campo_stampa.fonti = "N"
                    campo_stampa.fontu = "N"
                    campo_stampa.cont = "N"
                    campo_stampa.spessc = 1
                    campo_stampa.alt = 240
                    campo_stampa.alli = "S"
                    ' The same ABINumeroIscrizione field serves as the registration number for
                    ' these types.
                    campo_stampa.valore = Convertnulls(rcNominativi.Campi("ABINumeroIscrizione"), "")
                    Stampa.scrivi(campo_stampa, e)
            End Select

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 440 + salvay
            campo_stampa.lar = 2500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Data Identificazione"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 1800 + MargineAnteprima
            campo_stampa.posy = 440 + salvay
            campo_stampa.lar = 1500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = ""
            If IsDate(rcNominativi.Campi("IdentificatoIl")) Then campo_stampa.valore = Format(rcNominativi.Campi("IdentificatoIl"), "dd/MM/yyyy")
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 3300 + MargineAnteprima
            campo_stampa.posy = 440 + salvay
            campo_stampa.lar = 2500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Identificato da"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 4700 + MargineAnteprima
            campo_stampa.posy = 440 + salvay
            campo_stampa.lar = 6000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = ""
            ' IdentificatoDa is a Collaboratori code. It prints as Cognome, a space, then Nome.
            Dim SQL As String = "SELECT * FROM Collaboratori WHERE Codice = " & Convertnulls(rcNominativi.Campi("IdentificatoDa"), 0)
            Dim rcTabella As Recordset = DBMain.OpenRecordset(SQL, "")
            If Not rcTabella.Eof Then
                campo_stampa.valore = Convertnulls(rcTabella.Campi("Cognome"), "") & " " & Convertnulls(rcTabella.Campi("Nome"), "")
            End If
            rcTabella.Close()
            Stampa.scrivi(campo_stampa, e)


            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 920 + salvay
            campo_stampa.lar = 2500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Tipo identificazione"
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 1800 + MargineAnteprima
            campo_stampa.posy = 920 + salvay
            campo_stampa.lar = 8850
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = ""
            ' Quoted, with single quotes doubled, as for TipoDocumento.
            SQL = "SELECT * FROM TipiIdentificazione WHERE Codice = '" & Replace(Convertnulls(rcNominativi.Campi("TipoIdentificazione"), ""), "'", "''") & "'"
            rcTabella = DBMain.OpenRecordset(SQL, "")
            If Not rcTabella.Eof Then campo_stampa.valore = Convertnulls(rcTabella.Campi("Descrizione"), "")
            rcTabella.Close()
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            ' End marker 1400 below the shifted salvay. It is copied back to the caller.
            campo_stampa.posy = 1400 + salvay
            campo_stampa.tipo = "PO"
            Stampa.scrivi(campo_stampa, e)

            salvay = campo_stampa.posy
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try

    End Function

    ''' <summary>
    ''' Draws one beneficial owner, using the same layout scheme as Dettaglio1_Scheda, with
    ''' Stampato3 as its banner flag. An empty TitolareEffettivo draws no row but still reserves its
    ''' height. That is how the caller prints just the banner when it has no list.
    ''' </summary>
    Private Function DettaglioTitolariEffettivi_Scheda(ByVal TitolareEffettivo As String, ByVal rcNominativi As Recordset, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Object
        Try

            Dim Ritorno As Object
            Dim campo_stampa As campo_stampa

            If Stampato3 = False Then
                ' Unlike the representatives, the banner gets its own 60 gap above. The first
                ' entry therefore moves salvay by 60 + 60 + 480 = 600, and later ones by 300.
                salvay = salvay + 60

                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 0 + salvay
                campo_stampa.lar = 10650
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "S"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                ' The banner shows the stored flag, with "S" and "N" spelled out as SI and NO. Any
                ' other value is shown as stored.
                Dim TitolariEff As String = rcNominativi.Campi("TitolariEffettivi")
                Select Case TitolariEff
                    Case "S"
                        TitolariEff = "SI"
                    Case "N"
                        TitolariEff = "NO"
                End Select
                campo_stampa.alli = "C"
                campo_stampa.valore = "Titolare/i effettivo/i (" & TitolariEff & ")"
                campo_stampa.retino = "S"
                Stampa.scrivi(campo_stampa, e)
            End If

            salvay = salvay + 60

            ' Empty name: no row is drawn, but the "PO" below still advances salvay.
            If TitolareEffettivo <> "" Then
                Ritorno = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = IIf(Stampato3 = False, 240, 0) + salvay
                campo_stampa.lar = 10650
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "S"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = TitolareEffettivo
                Stampa.scrivi(campo_stampa, e)
            End If

            Ritorno = Stampa.pulisci(campo_stampa)
            If Stampato3 = False Then
                campo_stampa.posy = 480 + salvay
            Else
                campo_stampa.posy = 240 + salvay
            End If
            campo_stampa.tipo = "PO"
            Stampa.scrivi(campo_stampa, e)

            salvay = campo_stampa.posy

            ' Kept across pages like Stampato1, and reset when the sheet completes.
            Stampato3 = True
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Draws the footer from the top it receives: a full-width rule 360 below, then, 480 below, the
    ''' company name on the left and the page number right-aligned.
    ''' </summary>
    Private Function Piede_Scheda(ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Object
        Try
            Dim Ritorno As Object
            Dim campo_stampa As campo_stampa

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LI"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 360 + salvay
            campo_stampa.lar = 10650
            campo_stampa.alt = 0
            campo_stampa.spessc = 0
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 113 + MargineAnteprima
            campo_stampa.posy = 480 + salvay
            campo_stampa.lar = 7000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 9
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.alli = "S"
            ' The company name is read at print time from the Società control on the Login form.
            campo_stampa.valore = My.Forms.Login.Società.Text
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 9550 + MargineAnteprima
            campo_stampa.posy = 480 + salvay
            campo_stampa.lar = 1080
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 9
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.alli = "D"
            ' Shows Pagine before the caller advances it.
            campo_stampa.valore = "Pagina " & Pagine
            Stampa.scrivi(campo_stampa, e)

            Ritorno = Stampa.pulisci(campo_stampa)
            ' The caller's SalvaY receives 0. It is not used again on that page.
            salvay = 0
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Builds the one-line text for a representative, shaped like "&lt;Cognome&gt; &lt;Nome&gt; -
    ''' &lt;Indirizzo&gt; - &lt;Comune&gt; - &lt;Stato&gt; - &lt;PotereConferito&gt;". Name,
    ''' address, comune and state come from the record found by ID. The power comes from the detail
    ''' row linking that ID to the main record. Segments after the name appear only when found or
    ''' non-empty, and the result is "" when TrovaCliente finds nobody.
    ''' </summary>
    Private Function CodificaNominativo(ByVal ID As Long, ByVal Codice As Long, ByVal Progressivo As Long) As String
        Dim rc, rcComuni, rcPaesiEsteri As CometaClass.Recordset
        Dim objfind As DataRow
        Dim SQL As String
        CodificaNominativo = ""
        Try
            ' TrovaCliente returns an open table positioned on the match, or Nothing. The table is
            ' closed further down.
            Dim rcCliente As Tabella = TrovaCliente(ID)
            If rcCliente Is Nothing Then Exit Function

            ' The whole Comuni and PaesiEsteri tables are loaded and then searched with FindRow
            ' filter strings, instead of one query per code.
            rcComuni = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
            rcPaesiEsteri = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")

            ' Persons give "Cognome Nome" and companies one or two business-name parts. Any other
            ' Tipo leaves the name empty, so the text begins with the first " - " segment.
            If UCase(Convertnulls(rcCliente.Campi("Tipo"), "")) = "P" Then
                CodificaNominativo = Convertnulls(rcCliente.Campi("Cognome"), "") & " "
                CodificaNominativo = CodificaNominativo & Convertnulls(rcCliente.Campi("Nome"), "")
            End If

            If UCase(Convertnulls(rcCliente.Campi("Tipo"), "")) = "S" Then
                CodificaNominativo = Convertnulls(rcCliente.Campi("RagioneSociale1"), "")
                If Convertnulls(rcCliente.Campi("RagioneSociale2"), "") <> "" Then
                    CodificaNominativo = CodificaNominativo & " " & Convertnulls(rcCliente.Campi("RagioneSociale2"), "")
                End If
            End If

            If Convertnulls(rcCliente.Campi("Indirizzo"), "") <> "" Then
                CodificaNominativo = CodificaNominativo & " - " & Convertnulls(rcCliente.Campi("Indirizzo"), "")
            End If

            ' Comune and state codes go into the FindRow filters as numbers, and a null code
            ' becomes 0.
            objfind = rcComuni.FindRow("Codice = " & Convertnulls(rcCliente.Campi("Comune"), 0))
            If Not objfind Is Nothing Then
                CodificaNominativo = CodificaNominativo & " - " & Convertnulls(objfind("Descrizione"), "")
            End If

            objfind = rcPaesiEsteri.FindRow("CodiceUIC = " & Convertnulls(rcCliente.Campi("Stato"), 0))
            If Not objfind Is Nothing Then
                CodificaNominativo = CodificaNominativo & " - " & Convertnulls(objfind("Descrizione"), "")
            End If

            rcComuni.Close()
            rcComuni = Nothing
            rcPaesiEsteri.Close()
            rcPaesiEsteri = Nothing
            ' Closed here because TrovaCliente handed the open table to this function.
            rcCliente.Close()

            SQL = "SELECT * FROM"
            ' Provvisorio, copied from the page call's flag, picks the provisional or the
            ' definitive detail table.
            If Provvisorio Then
                SQL = SQL & " NominativiDettaglioProvvisori"
            Else
                SQL = SQL & " NominativiDettaglio"
            End If
            ' All three keys are numeric and concatenated directly. The representative's ID must
            ' match IDRappresentante.
            SQL = SQL & " WHERE Codice = " & Codice & " AND Progressivo = " & Progressivo & " AND IDRappresentante = " & ID
            rc = DBMain.OpenRecordset(SQL, "")
            ' Only the first matching row is read. No row, or an empty power, adds nothing.
            If Not rc.Eof Then
                If Convertnulls(rc.Campi("PotereConferito"), "") <> "" Then
                    CodificaNominativo = CodificaNominativo & " - " & Convertnulls(rc.Campi("PotereConferito"), "")
                End If
            End If
            rc.Close()
            rc = Nothing
        Catch ex As Exception
            ' On failure the function returns whatever part of the text was built before the
            ' error, because the result is assigned step by step.
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Finds the record for ID and returns the open table positioned on it; the caller closes it.
    ''' The provisional table is tried first with Progressivo 1. Otherwise the Nominativi row with
    ''' the highest Progressivo for that Codice is sought. The result is Nothing when neither table
    ''' matches.
    ''' </summary>
    Private Function TrovaCliente(ByVal ID As Long) As Tabella
        Dim tbCliente As Tabella
        Dim rc As Recordset
        Dim SQL As String
        Dim Progressivo As Long

        Try
            TrovaCliente = Nothing

            tbCliente = DBMain.OpenTable("NominativiProvvisori", "")
            tbCliente.Index = "Primarykey"
            ' Seeks on the Primarykey index with ID and 1 as the leading values. The remaining -1
            ' arguments are passed as they stand.
            tbCliente.Seek("=", ID, 1, -1, -1, -1, -1, -1, -1, -1, -1)
            If Not tbCliente.NoMatch Then
                TrovaCliente = tbCliente
            Else
                tbCliente.Close()

                Progressivo = 0
                ' The highest Progressivo for the code is used, so the newest version of the
                ' record is matched. Progressivo starts at 0 and takes the Ultimo value when a row
                ' comes back.
                SQL = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & ID
                rc = DBMain.OpenRecordset(SQL, "")
                If Not rc.Eof Then Progressivo = Convertnulls(rc.Campi("Ultimo"), 0)
                rc.Close()
                rc = Nothing

                tbCliente = DBMain.OpenTable("Nominativi", "")
                tbCliente.Index = "Primarykey"
                tbCliente.Seek("=", ID, Progressivo, -1, -1, -1, -1, -1, -1, -1, -1)
                If Not tbCliente.NoMatch Then
                    TrovaCliente = tbCliente
                Else
                    ' No match in either table: the table is closed and the function keeps its
                    ' Nothing result.
                    tbCliente.Close()
                End If
            End If
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Function
#End Region
End Module
