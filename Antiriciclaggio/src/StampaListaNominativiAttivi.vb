''' <summary>
''' Prints a tabular list of names as a PrintPage handler: surname or company name, first name,
''' address, city, state, tax code and VAT number. All positions are in twips and are drawn through
''' the shared Stampa writer. Either EseguiStampa entry point runs once per page. It draws the
''' column header with Testata_ListaNominativi, one row per record with the matching
''' Gestione_Dettaglio overload, and the footer with Piede_Scheda. Module fields carry the
''' pagination state between calls: Indice1 is the next row to print and Pagine is the page number.
''' FineStampaStampaListaNominativiAttivi restores every field to its default, which matters when a
''' job stops before its last page.
''' </summary>
Module StampaListaNominativiAttivi
    ''' <summary>
    ''' Page height in twips, recomputed on every page from PageBounds; all vertical fields below
    ''' use the same unit.
    ''' </summary>
    Private AltezzaPagina As Integer
    ''' <summary>
    ''' Layout constants in twips: a 240 row (one sixth of an inch), 720 reserved for the footer, a
    ''' 600 bottom margin, and a 200 top and left margin.
    ''' </summary>
    Private AltezzaRiga As Integer = 240
    Private AltezzaPiede As Integer = 720
    Private MargineBot As Integer = 600
    Private MargineTop As Integer = 200
    Private MargineLeft As Integer = 200

    Private FlagAnteprima As Boolean
    ''' <summary>
    ''' Left offset kept as a String; each "0 + MargineAnteprima" is a numeric addition, so a value
    ''' of 200 shifts every column 200 twips to the right.
    ''' </summary>
    Private MargineAnteprima As String

    Private PD As New System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' Shared writer: every field is cleared with pulisci, filled, then drawn with scrivi.
    ''' </summary>
    Private Stampa As New Stampa
    ''' <summary>
    ''' One-based page number shown in the footer; it survives between PrintPage calls.
    ''' </summary>
    Private Pagine As Integer = 1
    ''' <summary>
    ''' Index of the next row to print, kept across PrintPage calls so each page resumes where the
    ''' previous one stopped; it is a Short, so it counts up to 32767 rows.
    ''' </summary>
    Private Indice1 As Short = 0
    ''' <summary>
    ''' Passed to Gestione_Dettaglio as the row shading flag and set back to False at the end of
    ''' every page.
    ''' </summary>
    Private letturaFacilitata As Boolean = False

    ''' <summary>
    ''' Restores the fields to their declared defaults; assigning Nothing yields 0 for the numbers,
    ''' False for the Boolean and a null string for the offset.
    ''' </summary>
    Public Sub FineStampaStampaListaNominativiAttivi()
        AltezzaRiga = 240
        AltezzaPiede = 720
        AltezzaPagina = Nothing
        MargineBot = 600
        MargineTop = 200
        MargineLeft = 200
        FlagAnteprima = Nothing
        MargineAnteprima = Nothing
        Pagine = 1
        Indice1 = Nothing
        letturaFacilitata = False
    End Sub

    ''' <summary>
    ''' PrintPage body for a recordset source; call it once per page event, and it sets
    ''' e.HasMorePages to ask for another call.
    ''' </summary>
    Public Sub EseguiStampaListaNominativiAttivi(ByVal rc As CometaClass.Recordset, ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim campo As campo_stampa
            Dim tornostampa As Short
            Dim salvay As Short

            ' The offset is copied from MargineLeft on every page, so a change to MargineLeft
            ' applies from the next page on.
            MargineAnteprima = MargineLeft
            salvay = MargineTop
            ' PageBounds is in hundredths of an inch and a twip is 1/1440 inch, so multiplying by
            ' 14.4 gives twips; an 11 inch page (1100) gives 15840.
            AltezzaPagina = e.PageBounds.Height * 14.4
            ' The header starts at MargineTop (200) and moves salvay on by 300 through its ByRef
            ' parameter, so the first row is drawn at 500.
            tornostampa = Testata_ListaNominativi(salvay, e)

            Do While Not rc.Eof

                ' Moves the recordset by the running row count before each row is drawn.
                rc.Move(Indice1)

                '***************************************************
                ' STAMPA DETTAGLI
                '***************************************************
                tornostampa = Gestione_Dettaglio(rc, letturaFacilitata, salvay, e)
                ' Sommare i contatori dei record stampati
                Indice1 += 1

                ' The page is full once salvay reaches the page height minus the footer and bottom
                ' margin; on a 15840 page the limit is 15840 - 720 - 600 = 14520. Rows start at
                ' 500 and take 240 each, so 58 rows end at 14420 and the 59th pushes salvay to
                ' 14660, which stops the page.
                If salvay >= AltezzaPagina - AltezzaPiede - MargineBot Then
                    e.HasMorePages = True
                    ' Jumping past the reset keeps Indice1, so the next PrintPage call continues
                    ' from the following row.
                    GoTo FinePagina
                End If
                rc.MoveNext()
            Loop
            ' Reached only when the recordset is exhausted; zeroing the index lets a later job
            ' start from the first row.
            Indice1 = 0
FinePagina:
            letturaFacilitata = False

            ' The footer goes at the same height on every page, whatever the number of rows; with
            ' the 15840 example that is 14520.
            salvay = AltezzaPagina - AltezzaPiede - MargineBot

            '***************************************************
            ' STAMPA DEL PIEDE DELLA SCHEDA
            '***************************************************
            Piede_Scheda(salvay, e)

            ' The footer has already printed the current number; the counter goes back to 1 after
            ' the last page, or moves up for the page that follows.
            If e.HasMorePages = False Then
                Pagine = 1
            Else
                Pagine += 1
            End If


            ' VERSIONE DIMOSTRATIVA ******************************************************************************
            If Demo = True Then
                ' In demo mode a "VD" field with a fixed caption is drawn on every page after the
                ' footer.
                tornostampa = Stampa.pulisci(campo)
                campo.tipo = "VD"
                campo.valore = "Versione Dimostrativa"
                Stampa.scrivi(campo, e)
            End If
            ' VERSIONE DIMOSTRATIVA ******************************************************************************

        Catch ex As Exception
            ' The error is shown in a dialog and the handler returns normally, so the print job
            ' goes on with whatever HasMorePages value is already set.
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' PrintPage body for an array of already decoded names, with the same page flow as the
    ''' recordset version; a Nothing array prints only the header and footer.
    ''' </summary>
    Public Sub EseguiStampaListaNominativi(ByVal arrNominativi() As StrutturaIdentificativaNominativo, ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim campo As campo_stampa
            Dim tornostampa As Short
            Dim salvay As Short

            MargineAnteprima = MargineLeft
            salvay = MargineTop
            AltezzaPagina = e.PageBounds.Height * 14.4
            tornostampa = Testata_ListaNominativi(salvay, e)

            If (arrNominativi IsNot Nothing) Then
                ' The loop restarts at Indice1 on each page; after a 59 row first page, Indice1 is
                ' 59 and the second page begins at element 59.
                For j As Short = Indice1 To CType(arrNominativi.Length - 1, Short)

                    '***************************************************
                    ' STAMPA DETTAGLI
                    '***************************************************
                    tornostampa = Gestione_Dettaglio(arrNominativi(j), letturaFacilitata, salvay, e)
                    ' Sommare i contatori dei record stampati
                    Indice1 += 1

                    ' The j guard skips the page break when the element just drawn is the last
                    ' one, so a list that exactly fills a page does not ask for an empty extra
                    ' page.
                    If salvay >= AltezzaPagina - AltezzaPiede - MargineBot AndAlso j < arrNominativi.Length - 1 Then
                        e.HasMorePages = True
                        GoTo FinePagina
                    End If
                Next
            End If
            ' Reached when every element has been drawn, so the next job starts from element 0.
            Indice1 = 0
FinePagina:
            letturaFacilitata = False

            ' The footer is anchored at the fixed bottom position, as in the recordset version.
            salvay = AltezzaPagina - AltezzaPiede - MargineBot

            '***************************************************
            ' STAMPA DEL PIEDE DELLA SCHEDA
            '***************************************************
            Piede_Scheda(salvay, e)

            ' Same page counter update as the recordset version: reset to 1 after the last page,
            ' otherwise moved up.
            If e.HasMorePages = False Then
                Pagine = 1
            Else
                Pagine += 1
            End If


            ' VERSIONE DIMOSTRATIVA ******************************************************************************
            If Demo = True Then
                ' The demo caption is stamped on each page of this list too.
                tornostampa = Stampa.pulisci(campo)
                campo.tipo = "VD"
                campo.valore = "Versione Dimostrativa"
                Stampa.scrivi(campo, e)
            End If
            ' VERSIONE DIMOSTRATIVA ******************************************************************************

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Draws the bold column captions at salvay and a full width rule beneath them, then moves
    ''' salvay past them by 300 through the ByRef parameter.
    ''' </summary>
    Private Function Testata_ListaNominativi(ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim tornostampa
        Dim campo As campo_stampa
        Try
            ' An "IP" field is written before the page's other fields, the same sequence the row
            ' and footer routines open with.
            tornostampa = Stampa.pulisci(campo)
            ' 0. INIZIO PAGINA
            campo.tipo = "IP"
            campo.fontn = "1"
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 1. STAMPA DI ETICHETTE Labels ******************************************************************
            campo.tipo = "LA"
            ' The caption x positions (0, 3400, 6000, 8700, 10900, 12000, 14000) and widths match
            ' the detail columns in Gestione_Dettaglio, so any column change must be made in all
            ' three routines.
            campo.posx = 0 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 3000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "Cognome/Ragione sociale1"
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 1. STAMPA DI ETICHETTE Labels ******************************************************************
            campo.tipo = "LA"
            campo.posx = 3400 + MargineAnteprima
            campo.posy = 0 + salvay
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
            campo.valore = "Nome/Ragione sociale2"
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 1. STAMPA DI ETICHETTE Labels ******************************************************************
            campo.tipo = "LA"
            campo.posx = 6000 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            ' The address caption is given a 480 height, twice that of the other captions.
            campo.alt = 480
            campo.alli = "S"
            campo.valore = "Indirizzo"
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 1. STAMPA DI ETICHETTE Labels ******************************************************************
            campo.tipo = "TE"
            campo.posx = 8700 + MargineAnteprima
            campo.posy = 0 + salvay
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
            campo.valore = "Città"
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 1. STAMPA DI ETICHETTE Labels ******************************************************************
            campo.tipo = "TE"
            campo.posx = 10900 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 1000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "Stato"
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 1. STAMPA DI ETICHETTE Labels ******************************************************************
            campo.tipo = "TE"
            campo.posx = 12000 + MargineAnteprima
            campo.posy = 0 + salvay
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
            campo.valore = "Codice fiscale"
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 1. STAMPA DI ETICHETTE Labels ******************************************************************
            campo.tipo = "TE"
            campo.posx = 14000 + MargineAnteprima
            campo.posy = 0 + salvay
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
            campo.valore = "Partita iva"
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 1. STAMPA DI ETICHETTE LinE ******************************************************************
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima
            ' The rule sits 240 below the captions and spans 16000 twips, the full width of the
            ' table.
            campo.posy = 240 + salvay
            campo.lar = 16000
            campo.alt = 0
            campo.spessc = 0
            Stampa.scrivi(campo, e)

            ' 240 for the captions plus 60 of clearance, so the first row starts just below the
            ' rule.
            salvay += 300
        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Function


    ''' <summary>
    ''' Draws one row from the current recordset record at salvay, decoding city and state codes
    ''' through lookup tables, then moves salvay down by 240.
    ''' </summary>
    Private Function Gestione_Dettaglio(ByVal rc As CometaClass.Recordset, ByVal letturaFacilitata As Boolean, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim tornostampa
        Dim campo As campo_stampa
        Try
            tornostampa = Stampa.pulisci(campo)
            ' 0. INIZIO PAGINA
            campo.tipo = "IP"
            campo.fontn = "1"
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            ' A blank full width field comes first, so with retino set to "S" the whole row band
            ' gets shading before the text columns are written over it.
            campo.posx = 0 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 16000
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = ""
            If letturaFacilitata = True Then
                campo.retino = "S"
            Else
                campo.retino = "N"
            End If
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 3000
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            ' A person's surname is preferred; when it is null or empty the first company name
            ' line fills the column instead.
            If Convertnulls(rc.Campi("Cognome"), "") <> "" Then
                campo.valore = rc.Campi("Cognome")
            Else
                campo.valore = Convertnulls(rc.Campi("RagioneSociale1"), "")
            End If
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 3400 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            ' The same fallback for the second column: first name, otherwise the second company
            ' name line.
            If Convertnulls(rc.Campi("Nome"), "") <> "" Then
                campo.valore = rc.Campi("Nome")
            Else
                campo.valore = Convertnulls(rc.Campi("RagioneSociale2"), "")
            End If
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 6000 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = Convertnulls(rc.Campi("Indirizzo"), "")
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 8700 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240

            ' **************************************************************
            ' Decodifica Comune  (inizio)
            Dim tc As CometaClass.Tabella
            Dim DesComune As String = ""
            tc = New CometaClass.Tabella
            ' The municipality code is turned into its description by opening the Comuni table for
            ' each row, seeking on its primary key and closing it again.
            tc = DBMain.OpenTable("Comuni", "")
            tc.Index = "Primarykey"
            ' A null municipality code is searched as 0.
            tc.Seek("=", Convertnulls(rc.Campi("Comune"), 0))
            ' With no match, DesComune stays empty and the city column is printed blank.
            If tc.NoMatch = False Then
                DesComune = tc.Campi("Descrizione")
            End If
            tc.Close()
            tc = Nothing
            ' Decodifica Comune (fine)
            ' **************************************************************

            campo.alli = "S"
            campo.valore = DesComune
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 10900 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 1000
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240

            ' **************************************************************
            ' Decodifica Stato  (inizio)
            Dim ts As CometaClass.Tabella
            Dim DesStato As String = ""
            ts = New CometaClass.Tabella
            ' Same lookup pattern for the state code against the PaesiEsteri table; a null code is
            ' searched as 0, and a missing match leaves the column blank.
            ts = DBMain.OpenTable("PaesiEsteri", "")
            ts.Index = "Primarykey"
            ts.Seek("=", Convertnulls(rc.Campi("Stato"), 0))
            If ts.NoMatch = False Then
                DesStato = ts.Campi("Descrizione")
            End If
            ts.Close()
            ts = Nothing
            ' Decodifica Stato (fine)
            ' **************************************************************

            campo.alli = "S"
            campo.valore = DesStato
            Stampa.scrivi(campo, e)


            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 12000 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 1500
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = Convertnulls(rc.Campi("CodiceFiscale"), "")

            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 14000 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 1500
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = Convertnulls(rc.Campi("PartitaIva"), "")
            Stampa.scrivi(campo, e)


            ' Rows are a fixed 240 twips high, which matches AltezzaRiga and each field's height.
            salvay += 240
        Catch ex As Exception
            ' A row that fails still takes up its 240 twips, so the page limit check keeps
            ' advancing and the loop reaches the end of the page.
            salvay += 240
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Array overload: draws one already decoded name at salvay in the same columns as the
    ''' recordset version, with no table lookups, then moves salvay down by 240.
    ''' </summary>
    Private Function Gestione_Dettaglio(ByVal rc As StrutturaIdentificativaNominativo, ByVal letturaFacilitata As Boolean, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim tornostampa
        Dim campo As campo_stampa
        Try
            tornostampa = Stampa.pulisci(campo)
            ' 0. INIZIO PAGINA
            campo.tipo = "IP"
            campo.fontn = "1"
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 16000
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = ""
            ' Same shading band as the recordset overload, driven by the same flag.
            If letturaFacilitata = True Then campo.retino = "S" Else campo.retino = "N"
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 3000
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            ' The structure already holds the merged surname or company name value, so no fallback
            ' is needed here.
            campo.valore = Convertnulls(rc.Cognome_RagioneSociale1, "")
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 3400 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = Convertnulls(rc.Nome_RagioneSociale2, "")
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 6000 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = Convertnulls(rc.Indirizzo, "")
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 8700 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            ' City and state arrive as text, in contrast to the codes decoded in the recordset
            ' overload.
            campo.valore = Convertnulls(rc.Città, "")

            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 10900 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 1000
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = Convertnulls(rc.Stato, "")

            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 12000 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 1500
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = Convertnulls(rc.CodiceFiscale, "")

            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 2. STAMPA DI TESTI Text ********************************************************************
            campo.tipo = "TE"
            campo.posx = 14000 + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 1500
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = Convertnulls(rc.PartitaIva, "")
            Stampa.scrivi(campo, e)

            ' Same fixed 240 row height as the recordset overload.
            salvay += 240
        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Draws a rule, the company name and the page number below the given y, then sets salvay to 0
    ''' through the ByRef parameter.
    ''' </summary>
    Private Function Piede_Scheda(ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)


        Dim tornostampa
        Dim campo As campo_stampa
        Try

            tornostampa = Stampa.pulisci(campo)
            ' 6. STAMPA DI LINEE Line *********************************************************************
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima
            ' Offsets are measured from the footer anchor; with 14520 the rule falls at 14880 and
            ' the text at 15000, which together with the 720 footer reserve keeps it inside the
            ' page.
            campo.posy = 360 + salvay
            campo.lar = 16000
            campo.alt = 0
            campo.spessc = 0
            Stampa.scrivi(campo, e)


            tornostampa = Stampa.pulisci(campo)
            ' 1. STAMPA DI ETICHETTE Labels ******************************************************************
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
            ' The company name is read from the text box on the Login form, so that form must
            ' still exist while printing.
            campo.valore = My.Forms.Login.Società.Text
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)
            ' 1. STAMPA DI ETICHETTE Labels ******************************************************************
            campo.tipo = "LA"
            ' Right aligned ("D") in a 1080 wide box starting at 14920, so the page label ends at
            ' 16000, flush with the rules.
            campo.posx = 14920 + MargineAnteprima
            campo.posy = 480 + salvay
            campo.lar = 1080
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.alli = "D"
            ' Pagine is read before the caller updates it, so this shows the number of the page
            ' being drawn.
            campo.valore = "Pagina " & Pagine
            Stampa.scrivi(campo, e)

            tornostampa = Stampa.pulisci(campo)

            ' salvay is set back to 0 once the footer is done; each page sets it again from
            ' MargineTop.
            salvay = 0
        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Function
End Module
