' Draws a two-page customer due-diligence form for the record with code id, one PrintPage event
' per call, on top of a full-page background image taken from a PictureBox on the Nominativi form.
' The module-level Pagina counter chooses the page. Page one prints the client; for a company
' (TIPO "S") it prints the legal representative and then the company data, and it asks for another
' page. Page two prints the beneficial owners holding at least 25 percent and the declarant
' heading from Anadit, then sets Pagina back to 1. Every text item passes through the shared Campo
' structure to Stampa.scrivi at fixed offsets, and FineStampaStampaIdentificazioneCliente_2
' restores the module state between jobs.
Option Strict Off
Option Explicit On
Imports CometaClass
''' <summary>
''' Module-level fields keep their values between PrintPage events and between print jobs, which is
''' how Pagina carries the current page from one call to the next; nothing here is reset per job
''' unless the reset routine is called.
''' </summary>
Module StampaIdentificazioneCliente_2

    ''' <summary>
    ''' Page height in twips, recomputed on each call from e.PageBounds; the layout below places
    ''' every field at fixed offsets instead of deriving rows from this value.
    ''' </summary>
    Dim AltezzaPagina As Integer
    ''' <summary>
    ''' Top and left margins in the same units as the field offsets; the reset routine sets both
    ''' back to 200, so any change made elsewhere lasts only until that routine runs.
    ''' </summary>
    Dim MargineTop As Integer = 200
    Dim MargineLeft As Integer = 200
    Dim PD As New System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' One Stampa instance is shared by every call, and all drawing goes through its pulisci and
    ''' scrivi.
    ''' </summary>
    Dim Stampa As Stampa = New Stampa
    Dim FlagAnteprima As Boolean
    ''' <summary>
    ''' Holds the left margin as a String. With Option Strict Off, adding it to an integer offset
    ''' converts it to a number, so MargineAnteprima + 1370 gives 1570 with the default margin of
    ''' 200 rather than joining text.
    ''' </summary>
    Dim MargineAnteprima As String
    ''' <summary>
    ''' The page the next PrintPage event draws: 1 for the client page, 2 or more for the owners and
    ''' declarant page. It starts at 1 and is advanced or reset only by the print routine and the
    ''' reset routine.
    ''' </summary>
    Dim Pagina As Integer = 1

    ''' <summary>
    ''' Restores every layout and paging field to its starting value so the next job begins on page
    ''' one with margins of 200. This matters when a job stopped before page two reset Pagina, for
    ''' example after an exception or when Anadit was empty.
    ''' </summary>
    Public Sub FineStampaStampaIdentificazioneCliente_2()
        AltezzaPagina = 0
        MargineTop = 200
        MargineLeft = 200
        FlagAnteprima = False
        MargineAnteprima = Nothing
        Pagina = 1
    End Sub
    ''' <summary>
    ''' Draws one page per call. TipoStampa selects the background image: 1 picks one set, any other
    ''' value picks the second. On page two a TipoStampa of 1 also raises the declarant block by
    ''' 720. sender is not read. id is the customer code looked up in the provisional and definitive
    ''' tables. Whether another page follows is decided by e.HasMorePages, and only page one sets
    ''' it.
    ''' </summary>
    Public Sub EseguiStampaIdentificazioneCliente_2(ByVal TipoStampa As Short, ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal id As Long)
        'TipoStampa = 1 / Adeguata Identificazione del cliente
        'TipoStampa = 2 / Adeguata Verifica della Clientela
        Try
            ' Set from the legal-representative detail row before anything reads it; the block
            ' that prints it runs only when that row was found.
            Dim NominativoControparte As String ' caso della dichiarazione cliente occasionale, devo leggere il nominativo della controparte che è contenuto
            'tra percentuali di proprietà e non è il cliente occasionale
            Dim Rs As Recordset
            ' A single field descriptor reused for every item. Each block overwrites the
            ' properties it needs before calling scrivi, so any property a block does not reassign
            ' keeps the last value set.
            Dim Campo As campo_stampa
            Dim Progressivo As Short
            ' Assigning the Integer margin to the String field gives "200" with the default
            ' margin.
            MargineAnteprima = MargineLeft
            ' Starts at the top margin but is replaced after the background image by Campo.posy,
            ' so page-one rows are measured from that value.
            Dim RigaStampata As Short = MargineTop

            ' PageBounds is in hundredths of an inch, and multiplying by 14.4 gives twips (1440
            ' per inch). An 11-inch page of 1100 hundredths becomes 15840.
            AltezzaPagina = e.PageBounds.Height * 14.4

            Dim Nominativi As Tabella
            Dim Anadit As Tabella
            Dim Comuni As Tabella
            Dim Provincie As Tabella
            Dim TipiDocumento As Tabella
            Dim Name As String
            Dim Rec As String

            ' Builds the PictureBox name for the background. IIf picks the format string and
            ' Pagina fills its {0}, then "pic" is prefixed. TipoStampa 1 on page 1 gives
            ' picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1, and TipoStampa 2 on
            ' page 2 gives picAdeguataVerificaDellaClientela2.
            Name = String.Format("pic{0}", String.Format(IIf(TipoStampa = 1, "AdeguataIdentificazioneDellaClientelaMediatoriCreditizi{0}", "AdeguataVerificaDellaClientela{0}"), Pagina.ToString))
            ' Provincie is opened once, shared by both pages, and closed at the end of the Try
            ' block.
            Provincie = DBMain.OpenTable("Provincie", "")
            Provincie.Index = "Primarykey"

            ' pulisci resets Campo before the first field; its return value is kept in
            ' Progressivo.
            Progressivo = Stampa.pulisci(Campo)

            Campo.posy = 0

            Campo.posx = 0

            ' An IM field anchored at 0,0 and spanning the whole page prints the pre-drawn form.
            ' Its width and height are converted to twips the same way as AltezzaPagina, and all
            ' later text is placed on top of it.
            Campo.tipo = "IM"
            Campo.alt = e.PageBounds.Height * 14.4
            Campo.lar = e.PageBounds.Width * 14.4

            ' Controls.Find returns an array, and indexing it with (0) throws when no control with
            ' that name exists on the Nominativi form. In that case the Catch shows the error
            ' dialog and nothing more is printed.
            Campo.valore = CType(My.Forms.Nominativi.Controls.Find(Name, False)(0), PictureBox).Image
            Stampa.scrivi(Campo, e)


            ' Page-one rows are offsets from this value; for example, the name row sits at 2190 +
            ' RigaStampata.
            RigaStampata = Campo.posy

            ' When the global Demo flag is set, a VD field with the text Versione Dimostrativa is
            ' added over the background on every page.
            If Demo Then
                Progressivo = Stampa.pulisci(Campo)
                Campo.tipo = "VD"
                Campo.valore = "Versione Dimostrativa"
                Stampa.scrivi(Campo, e)
            End If

            ' A Pagina of 1 prints the client page. Any larger value takes the Else branch, which
            ' prints the beneficial owners and the declarant.
            If Pagina < 2 Then
                ' The provisional table is tried first, so a provisional copy of the same code
                ' wins over the definitive record.
                Nominativi = DBMain.OpenTable("NominativiProvvisori", "")
                Nominativi.Index = "Primarykey"
                ' Seeks the primary key with id and 1 as the first two key values; the -1
                ' arguments fill the unused key positions.
                Nominativi.Seek("=", id, 1, -1, -1, -1, -1, -1, -1, -1, -1)

                ' When the provisional seek misses, Nominativi is reassigned to the definitive
                ' table and the same key is sought again.
                If Nominativi.NoMatch Then
                    Nominativi = DBMain.OpenTable("Nominativi", "")
                    Nominativi.Index = "Primarykey"
                    Nominativi.Seek("=", id, 1, -1, -1, -1, -1, -1, -1, -1, -1)
                End If

                ' If neither table holds the code, page one shows only the background, yet
                ' HasMorePages is still set so page two follows.
                If Not Nominativi.NoMatch Then
                    ' TIPO S takes the company path: the person identified is the legal
                    ' representative, and the company's own data are printed further down the
                    ' page. Any other TIPO is printed as a natural person from the Nominativi row
                    ' itself.
                    If Nominativi.Campi("TIPO") = "S" Then



                        ' Reads only detail rows flagged as the legal representative for
                        ' reporting, ordered by progressivo so the first flagged row wins. The
                        ' definitive detail table is queried only when the provisional one returns
                        ' nothing.
                        Rs = DBMain.OpenRecordset("SELECT * FROM NominativiDettaglioProvvisori   where codice = " & id & " and LegaleRappresentanteSegnalazione = true order by progressivo", "")
                        ' The empty provisional result is closed before the definitive query
                        ' replaces it, so Rs holds one open recordset at a time.
                        If Rs.Eof Then
                            Rs.Close()
                            Rs = DBMain.OpenRecordset("SELECT * FROM NominativiDettaglio where codice = " & id & " and LegaleRappresentanteSegnalazione = true order by progressivo", "")
                        End If

                        If Not Rs.Eof Then
                            ' PotereConferito is saved before Rs is reused, because the recordset
                            ' is closed and reopened on the representative's own record in the
                            ' next steps.
                            NominativoControparte = Convertnulls(Rs.Campi("PotereConferito"), "")

                            ' The representative id goes through Val and CLng, so a non-numeric
                            ' value becomes 0. It is then stored as a String and concatenated into
                            ' the next queries.
                            Rec = CLng(Val(Rs.Campi("IdRappresentante")))
                            Rs.Close()
                            ' The representative's personal record is read from
                            ' NominativiProvvisori first and from Nominativi only when the
                            ' provisional query is empty, the same order used for the client.
                            Rs = DBMain.OpenRecordset("SELECT * FROM NominativiProvvisori  where codice=" & Rec, "")
                            If Rs.Eof Then
                                Rs.Close()
                                Rs = DBMain.OpenRecordset("SELECT * FROM Nominativi  where codice=" & Rec, "")
                            End If
                        End If

                        ' This block is skipped when no flagged detail row exists, because Rs is
                        ' then the empty detail recordset. It is also skipped when the
                        ' representative's record is missing from both tables. In either case page
                        ' one shows neither the representative nor the company data.
                        If Not Rs.Eof Then
                            Campo.tipo = "TE"
                            ' Name row: surname and first name at MargineAnteprima + 1850 (2050
                            ' with the default margin), y = 2190 + RigaStampata. Every field in
                            ' this block uses the same settings: Tahoma 11, fontb, fonti, fontu
                            ' and cont all N, height 240, width 4500.
                            Campo.posx = MargineAnteprima + (2270 - 420)
                            Campo.posy = 2190 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            ' Cognome and Nome are joined with a space, and null parts become
                            ' empty through Convertnulls, so a missing first name leaves a
                            ' trailing space.
                            Campo.valore = Convertnulls(Rs.Campi("Cognome"), "") & " " & Convertnulls(Rs.Campi("Nome"), "")
                            Stampa.scrivi(Campo, e)
                            ' codice Fiscale
                            Campo.tipo = "TE"
                            ' The tax code goes on the same row as the name, 7950 to the right of
                            ' the margin (8150 with the default margin).
                            Campo.posx = MargineAnteprima + 7950
                            Campo.posy = 2190 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            Campo.valore = Convertnulls(Rs.Campi("CodiceFiscale"), "")
                            Stampa.scrivi(Campo, e)


                            ' Comuni stays open for the birthplace, residence and issuing-town
                            ' lookups of this block and is closed only after the company's town is
                            ' read.
                            Comuni = DBMain.OpenTable("Comuni", "")
                            Comuni.Index = "Primarykey"
                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 1370
                            Campo.posy = 2680 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            ' A foreign birthplace text takes precedence. Only when it is empty is
                            ' ComuneNascita sought in Comuni, and if that seek fails the field is
                            ' printed empty because valore was cleared first.
                            If Convertnulls(Rs.Campi("ComuneNascitaEstero"), "") <> "" Then
                                Campo.valore = Convertnulls(Rs.Campi("ComuneNascitaEstero"), "")
                            Else
                                Campo.valore = ""
                                Comuni.Seek("=", Rs.Campi("ComuneNascita"), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                                If Not Comuni.NoMatch Then
                                    Campo.valore = Convertnulls(Comuni.Campi("descrizione"), "")
                                End If
                            End If
                            Stampa.scrivi(Campo, e)

                            ' The birth date is printed only when IsDate accepts the value, so a
                            ' null or unparsable date leaves the spot blank instead of failing.
                            If IsDate(Rs.Campi("Natoil")) Then
                                Campo.tipo = "TE"
                                Campo.posx = MargineAnteprima + 5000
                                Campo.posy = 2680 + RigaStampata
                                Campo.lar = 4500
                                Campo.fontn = "Tahoma"
                                Campo.fonts = 11
                                Campo.fontb = "N"
                                Campo.fonti = "N"
                                Campo.fontu = "N"
                                Campo.cont = "N"
                                Campo.spessc = 1
                                Campo.alt = 240
                                Campo.alli = "S"
                                Campo.valore = Rs.Campi("Natoil")
                                Stampa.scrivi(Campo, e)
                            End If

                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 7700
                            Campo.posy = 2680 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            ' This position at 7700 on the birth row always receives an empty
                            ' value.
                            Campo.valore = ""
                            Stampa.scrivi(Campo, e)

                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 10730
                            Campo.posy = 2680 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            ' campo Sesso
                            If Convertnulls(Rs.Campi("sesso"), "") = "2" Then
                                Campo.valore = "F"
                            Else
                                Campo.valore = "M"
                            End If

                            Stampa.scrivi(Campo, e)

                            ' The residence town is sought by the numeric value of Comune. On no
                            ' match the town is omitted, while the address and province still
                            ' print.
                            Comuni.Seek("=", Val(Rs.Campi("Comune")), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                            If Not Comuni.NoMatch Then

                                Campo.tipo = "TE"
                                Campo.posx = MargineAnteprima + (2270 - 420)
                                Campo.posy = 3170 + RigaStampata
                                Campo.lar = 4500
                                Campo.fontn = "Tahoma"
                                Campo.fonts = 11
                                Campo.fontb = "N"
                                Campo.fonti = "N"
                                Campo.fontu = "N"
                                Campo.cont = "N"
                                Campo.spessc = 1
                                Campo.alt = 240
                                Campo.alli = "S"
                                Campo.valore = Convertnulls(Comuni.Campi("Descrizione"), "")
                                Stampa.scrivi(Campo, e)

                            End If

                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 7500
                            Campo.posy = 3170 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            ' INDIRIZZO
                            Campo.valore = Convertnulls(Rs.Campi("INDIRIZZO"), "")
                            Stampa.scrivi(Campo, e)

                            ' The province code goes through Val before the seek, so the sigla
                            ' prints only when that numeric key exists in Provincie.
                            Provincie.Seek("=", Val(Rs.Campi("Provincia")), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                            If Not Provincie.NoMatch Then
                                Campo.tipo = "TE"
                                Campo.posx = MargineAnteprima + 6220
                                Campo.posy = 3170 + RigaStampata
                                Campo.lar = 4500
                                Campo.fontn = "Tahoma"
                                Campo.fonts = 11
                                Campo.fontb = "N"
                                Campo.fonti = "N"
                                Campo.fontu = "N"
                                Campo.cont = "N"
                                Campo.spessc = 1
                                Campo.alt = 240
                                Campo.alli = "S"
                                ' Provincia
                                Campo.valore = Convertnulls(Provincie.Campi("sigla"), "")
                                Stampa.scrivi(Campo, e)
                            End If


                            ' TipiDocumento is opened, sought by the document type code as text,
                            ' and closed within this block. A missing type leaves the document
                            ' description blank, while the document number still prints.
                            TipiDocumento = DBMain.OpenTable("TipiDocumento", "")
                            TipiDocumento.Index = "Primarykey"
                            TipiDocumento.Seek("=", Convertnulls(Rs.Campi("TipoDocumento"), ""), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                            If Not TipiDocumento.NoMatch Then
                                'documento di identità
                                Campo.tipo = "TE"
                                Campo.posx = MargineAnteprima + 2400
                                Campo.posy = 3640 + RigaStampata
                                Campo.lar = 4500
                                Campo.fontn = "Tahoma"
                                Campo.fonts = 11
                                Campo.fontb = "N"
                                Campo.fonti = "N"
                                Campo.fontu = "N"
                                Campo.cont = "N"
                                Campo.spessc = 1
                                Campo.alt = 240
                                Campo.alli = "S"
                                Campo.valore = Convertnulls(TipiDocumento.Campi("descrizione"), "")
                                Stampa.scrivi(Campo, e)

                            End If
                            TipiDocumento.Close()

                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 6000
                            Campo.posy = 3640 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            Campo.valore = Convertnulls(Rs.Campi("NumeroDocumento"), "")

                            Stampa.scrivi(Campo, e)

                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 1800
                            Campo.posy = 4130 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            ' documento rilasciato da
                            Campo.valore = Convertnulls(Rs.Campi("DocumentoRilasciatoda"), "")
                            Stampa.scrivi(Campo, e)

                            ' The issuing town prints as " di " followed by its name, just right
                            ' of the issuing authority, and only when the town code is found.
                            Comuni.Seek("=", Val(Rs.Campi("DocumentoRilasciatodalComune")), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                            If Not Comuni.NoMatch Then
                                Campo.tipo = "TE"
                                Campo.posx = MargineAnteprima + 2500
                                Campo.posy = 4130 + RigaStampata
                                Campo.lar = 4500
                                Campo.fontn = "Tahoma"
                                Campo.fonts = 11
                                Campo.fontb = "N"
                                Campo.fonti = "N"
                                Campo.fontu = "N"
                                Campo.cont = "N"
                                Campo.spessc = 1
                                Campo.alt = 240
                                Campo.alli = "S"
                                Campo.valore = " di " & Convertnulls(Comuni.Campi("Descrizione"), "")
                                Stampa.scrivi(Campo, e)

                            End If
                            If IsDate(Rs.Campi("DataRilascioDocumento")) Then
                                Campo.tipo = "TE"
                                Campo.posx = MargineAnteprima + 7450
                                Campo.posy = 4130 + RigaStampata
                                Campo.lar = 4500
                                Campo.fontn = "Tahoma"
                                Campo.fonts = 11
                                Campo.fontb = "N"
                                Campo.fonti = "N"
                                Campo.fontu = "N"
                                Campo.cont = "N"
                                Campo.spessc = 1
                                Campo.alt = 240
                                Campo.alli = "S"
                                Campo.valore = Rs.Campi("DataRilascioDocumento")

                                Stampa.scrivi(Campo, e)

                            End If

                            ' The expiry date is printed through Convertnulls while the issue date
                            ' is printed raw, and both are written only when IsDate accepts them.
                            If IsDate(Rs.Campi("ValidoFinoA")) Then
                                Campo.tipo = "TE"
                                Campo.posx = MargineAnteprima + 9800
                                Campo.posy = 4130 + RigaStampata
                                Campo.lar = 4500
                                Campo.fontn = "Tahoma"
                                Campo.fonts = 11
                                Campo.fontb = "N"
                                Campo.fonti = "N"
                                Campo.fontu = "N"
                                Campo.cont = "N"
                                Campo.spessc = 1
                                Campo.alt = 240
                                Campo.alli = "S"
                                Campo.valore = Convertnulls(Rs.Campi("ValidoFinoA"), "")
                                Stampa.scrivi(Campo, e)

                            End If

                            ' Moves down 7650 (1300 + 6350) to the section for the entity the
                            ' representative acts for. With RigaStampata at 0, the power row lands
                            ' at 3180 + 7650 = 10830 and the company name at 11780.
                            RigaStampata = RigaStampata + 1300 + 6350 'da tra controparte - estremi doc
                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 2220 + 1110
                            Campo.posy = 3180 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            Campo.valore = NominativoControparte ' non posso prendere per questo occasionale il nominativo contenuto nel cod1 perchè è il nominativo 'normale' controparte
                            Stampa.scrivi(Campo, e)

                            ' ragione sociale
                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 2200
                            Campo.posy = 4130 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            ' The company name is the two RagioneSociale parts joined with a
                            ' space; only the second part goes through Convertnulls.
                            Campo.valore = Nominativi.Campi("RagioneSociale1") & " " & Convertnulls(Nominativi.Campi("RagioneSociale2"), "")
                            Stampa.scrivi(Campo, e)

                            ' Each following company row is 500 lower. With RigaStampata starting
                            ' at 0, the address row is at 12280 and the tax row at 12780.
                            RigaStampata = RigaStampata + 500
                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 1700
                            Campo.posy = 4130 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            ' INDIRIZZO
                            Campo.valore = Nominativi.Campi("Indirizzo")

                            Stampa.scrivi(Campo, e)

                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 2200 + 2800
                            Campo.posy = 4130 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            Campo.valore = Nominativi.Campi("cap")

                            Stampa.scrivi(Campo, e)

                            ' The company's town is sought before Campo is filled. Comuni is
                            ' closed right after its value is taken, so no later step in this
                            ' block may use Comuni.
                            Comuni.Seek("=", Val(Nominativi.Campi("Comune")), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 2200 + 4200
                            Campo.posy = 4130 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            If Not Comuni.NoMatch Then
                                Campo.valore = Comuni.Campi("DESCRIZIONE")
                            Else
                                Campo.valore = ""
                            End If

                            Comuni.Close()

                            Stampa.scrivi(Campo, e)

                            ' The company's province sigla prints only on a match; the shared
                            ' Provincie table stays open until the end of the method.
                            Provincie.Seek("=", Val(Nominativi.Campi("Provincia")), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                            If Not Provincie.NoMatch Then
                                Campo.tipo = "TE"
                                Campo.posx = MargineAnteprima + 2200 + 8150
                                Campo.posy = 4130 + RigaStampata
                                Campo.lar = 4500
                                Campo.fontn = "Tahoma"
                                Campo.fonts = 11
                                Campo.fontb = "N"
                                Campo.fonti = "N"
                                Campo.fontu = "N"
                                Campo.cont = "N"
                                Campo.spessc = 1
                                Campo.alt = 240
                                Campo.alli = "S"
                                ' Provincia
                                Campo.valore = Provincie.Campi("SIGLA")

                                Stampa.scrivi(Campo, e)

                            End If
                            RigaStampata = RigaStampata + 500
                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 2200
                            Campo.posy = 4130 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            ' CODICE Fiscale
                            Campo.valore = Convertnulls(Nominativi.Campi("CODICEFISCALE"), "")

                            Stampa.scrivi(Campo, e)

                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 6000
                            Campo.posy = 4130 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            ' Partita Iva
                            Campo.valore = Convertnulls(Nominativi.Campi("PARTITAIVA"), "")

                            Stampa.scrivi(Campo, e)

                        End If
                        ' Closed whether or not the representative block ran, since by this point
                        ' Rs always refers to a recordset opened above.
                        Rs.Close()

                    Else
                        '  E' UNA PERSONA FISICA
                        Campo.tipo = "TE"
                        ' Natural person: the same rows as the representative block (2190, 2680,
                        ' 3170, 3640 and 4130 plus RigaStampata), filled from the Nominativi row.
                        Campo.posx = MargineAnteprima + (2270 - 420)
                        Campo.posy = 2190 + RigaStampata
                        Campo.lar = 4500
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 11
                        Campo.fontb = "N"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 1
                        Campo.alt = 240
                        Campo.alli = "S"
                        Campo.valore = Convertnulls(Nominativi.Campi("Cognome"), "") & " " & Convertnulls(Nominativi.Campi("Nome"), "")
                        Stampa.scrivi(Campo, e)
                        ' codice Fiscale
                        Campo.tipo = "TE"
                        Campo.posx = MargineAnteprima + 7950
                        Campo.posy = 2190 + RigaStampata
                        Campo.lar = 4500
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 11
                        Campo.fontb = "N"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 1
                        Campo.alt = 240
                        Campo.alli = "S"
                        Campo.valore = Convertnulls(Nominativi.Campi("CodiceFiscale"), "")
                        Stampa.scrivi(Campo, e)


                        ' Unlike the company path, this path has no foreign-birthplace text; the
                        ' birthplace prints only when ComuneNascita is found in Comuni.
                        Comuni = DBMain.OpenTable("Comuni", "")
                        Comuni.Index = "Primarykey"
                        Comuni.Seek("=", Nominativi.Campi("ComuneNascita"), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                        If Not Comuni.NoMatch Then
                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 1370
                            Campo.posy = 2680 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            Campo.valore = Convertnulls(Comuni.Campi("Descrizione"), "")
                            Stampa.scrivi(Campo, e)
                        End If

                        If IsDate(Nominativi.Campi("Natoil")) Then
                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 5000
                            Campo.posy = 2680 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            Campo.valore = Nominativi.Campi("Natoil")

                            Stampa.scrivi(Campo, e)
                        End If

                        Campo.tipo = "TE"
                        Campo.posx = MargineAnteprima + 7700
                        Campo.posy = 2680 + RigaStampata
                        Campo.lar = 4500
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 11
                        Campo.fontb = "N"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 1
                        Campo.alt = 240
                        Campo.alli = "S"
                        Campo.valore = ""
                        Stampa.scrivi(Campo, e)

                        Campo.tipo = "TE"
                        Campo.posx = MargineAnteprima + 10730
                        Campo.posy = 2680 + RigaStampata
                        Campo.lar = 4500
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 11
                        Campo.fontb = "N"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 1
                        Campo.alt = 240
                        Campo.alli = "S"
                        If Convertnulls(Nominativi.Campi("sesso"), "") = "2" Then
                            Campo.valore = "F"
                        Else
                            Campo.valore = "M"
                        End If

                        Stampa.scrivi(Campo, e)
                        Comuni.Seek("=", Val(Nominativi.Campi("Comune")), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                        If Not Comuni.NoMatch Then
                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + (2270 - 420)
                            Campo.posy = 3170 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            Campo.valore = Convertnulls(Comuni.Campi("Descrizione"), "")
                            Stampa.scrivi(Campo, e)

                        End If
                        ' This path prints no issuing town, so Comuni is closed once the residence
                        ' lookup is done.
                        Comuni.Close()
                        Campo.tipo = "TE"
                        Campo.posx = MargineAnteprima + 7500
                        Campo.posy = 3170 + RigaStampata
                        Campo.lar = 4500
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 11
                        Campo.fontb = "N"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 1
                        Campo.alt = 240
                        Campo.alli = "S"
                        ' INDIRIZZO
                        Campo.valore = Convertnulls(Nominativi.Campi("INDIRIZZO"), "")
                        Stampa.scrivi(Campo, e)

                        ' Same province lookup as in the company path, keyed on the numeric value
                        ' of the client's own Provincia.
                        Provincie.Seek("=", Val(Nominativi.Campi("Provincia")), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                        If Not Provincie.NoMatch Then
                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 6220
                            Campo.posy = 3170 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            ' Provincia
                            Campo.valore = Convertnulls(Provincie.Campi("sigla"), "")
                            Stampa.scrivi(Campo, e)
                        End If

                        TipiDocumento = DBMain.OpenTable("TipiDocumento", "")
                        TipiDocumento.Index = "Primarykey"
                        TipiDocumento.Seek("=", Convertnulls(Nominativi.Campi("TipoDocumento"), ""), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                        If Not TipiDocumento.NoMatch Then
                            'documento di identità

                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 2400
                            Campo.posy = 3640 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            Campo.valore = Convertnulls(TipiDocumento.Campi("descrizione"), "")
                            Stampa.scrivi(Campo, e)
                        End If

                        TipiDocumento.Close()

                        Campo.tipo = "TE"
                        Campo.posx = MargineAnteprima + 6000
                        Campo.posy = 3640 + RigaStampata
                        Campo.lar = 4500
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 11
                        Campo.fontb = "N"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 1
                        Campo.alt = 240
                        Campo.alli = "S"
                        Campo.valore = Convertnulls(Nominativi.Campi("NumeroDocumento"), "")
                        Stampa.scrivi(Campo, e)


                        Campo.tipo = "TE"
                        Campo.posx = MargineAnteprima + 1800
                        Campo.posy = 4130 + RigaStampata
                        Campo.lar = 4500
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 11
                        Campo.fontb = "N"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 1
                        Campo.alt = 240
                        Campo.alli = "S"
                        ' documento rilasciato da
                        Campo.valore = Convertnulls(Nominativi.Campi("DocumentoRilasciatoda"), "")
                        Stampa.scrivi(Campo, e)

                        ' Issue and expiry dates are printed raw from the record and only when
                        ' IsDate accepts them.
                        If IsDate(Nominativi.Campi("DataRilascioDocumento")) Then
                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 7450
                            Campo.posy = 4130 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            Campo.valore = Nominativi.Campi("DataRilascioDocumento")

                            Stampa.scrivi(Campo, e)

                        End If

                        If IsDate(Nominativi.Campi("ValidoFinoA")) Then
                            Campo.tipo = "TE"
                            Campo.posx = MargineAnteprima + 9800
                            Campo.posy = 4130 + RigaStampata
                            Campo.lar = 4500
                            Campo.fontn = "Tahoma"
                            Campo.fonts = 11
                            Campo.fontb = "N"
                            Campo.fonti = "N"
                            Campo.fontu = "N"
                            Campo.cont = "N"
                            Campo.spessc = 1
                            Campo.alt = 240
                            Campo.alli = "S"
                            Campo.valore = Nominativi.Campi("ValidoFinoA")

                            Stampa.scrivi(Campo, e)

                        End If
                    End If
                    Nominativi.Close()
                End If
                ' Page one always asks for another page and advances Pagina, so the next PrintPage
                ' event draws the owners page for the same id.
                e.HasMorePages = True
                Pagina = Pagina + 1
            Else

                RigaStampata = MargineTop


                'Titolari Effettivi
                Rs = DBMain.OpenRecordset("SELECT * FROM NominativiDettaglioTitolariProvvisori  where codice=" & id & " and QuotaPartecipazione >= 25", "")

                ' Only owners with a QuotaPartecipazione of 25 or more are listed. They are read
                ' from the provisional table, or from the definitive one when the provisional
                ' query returns none.
                If Rs.Eof Then
                    Rs.Close()
                    Rs = DBMain.OpenRecordset("SELECT * FROM NominativiDettaglioTitolari  where codice=" & id & " and QuotaPartecipazione >= 25", "")
                End If

                ' The owners list starts at 1700 from the top of the page regardless of margins,
                ' overwriting the MargineTop value set just above.
                RigaStampata = 1700

                ' Each owner uses two rows 500 apart followed by a 700 gap, 1200 in all: the first
                ' owner at 1700 and 2200, the second at 2900 and 3400. With no qualifying owner
                ' the loop is skipped and only the declarant block follows.
                Do Until Rs.Eof

                    Campo.tipo = "TE"
                    ' x positions on this page are absolute (2100, 7100 and 8300) and do not add
                    ' MargineAnteprima.
                    Campo.posx = 2100
                    Campo.posy = RigaStampata
                    Campo.lar = 8000
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 11
                    Campo.fontb = "N"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "N"
                    Campo.spessc = 1
                    Campo.alt = 240
                    Campo.alli = "S"

                    Campo.valore = Convertnulls(Rs.Campi("nome"), "")
                    Stampa.scrivi(Campo, e)

                    Campo.tipo = "TE"
                    Campo.posx = 7100
                    Campo.posy = RigaStampata
                    Campo.lar = 8000
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 11
                    Campo.fontb = "N"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "N"
                    Campo.spessc = 1
                    Campo.alt = 240
                    Campo.alli = "S"

                    Campo.valore = Convertnulls(Rs.Campi("cognome"), "")
                    Stampa.scrivi(Campo, e)

                    RigaStampata = RigaStampata + 500

                    Campo.tipo = "TE"
                    Campo.posx = 2100
                    Campo.posy = RigaStampata
                    Campo.lar = 8000
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 11
                    Campo.fontb = "N"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "N"
                    Campo.spessc = 1
                    Campo.alt = 240
                    Campo.alli = "S"

                    Campo.valore = Convertnulls(Rs.Campi("codicefiscale"), "")
                    Stampa.scrivi(Campo, e)

                    Campo.tipo = "TE"
                    Campo.posx = 8300
                    Campo.posy = RigaStampata
                    Campo.lar = 8000
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 11
                    Campo.fontb = "N"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "N"
                    Campo.spessc = 1
                    Campo.alt = 240
                    Campo.alli = "S"

                    ' The share is joined with " %" without Convertnulls, so a value of 25 prints
                    ' as 25 %.
                    Campo.valore = Rs.Campi("QuotaPartecipazione") & " %"
                    Stampa.scrivi(Campo, e)


                    RigaStampata = RigaStampata + 700

                    Rs.MoveNext()
                Loop
                ' Closed after the loop; the rest of this page reads only Anadit, Comuni and
                ' Provincie.
                Rs.Close()

                ' intestazione: Dichiarante e segnalante
                Anadit = DBMain.OpenTable("Anadit", "")
                ' Only the first Anadit record is used as the declaring firm. If the table is
                ' empty, the heading is skipped and Pagina is not reset.
                Anadit.MoveFirst()
                If Not Anadit.Eof Then
                    Dim lrSin As Short

                    ' With MargineAnteprima at "200", 180 + "200" is evaluated numerically, so
                    ' lrSin = 180 + 200 + 300 + 20 = 700.
                    lrSin = 180 + MargineAnteprima + 300 + 20
                    ' Base row of the heading: 2170 + 11380 + 200 = 13750 with the default top
                    ' margin. Heading lines are offsets from it (0, 220, 440 and 880), and
                    ' TipoStampa 1 raises each by 720, so the firm name sits at 13030 instead of
                    ' 13750.
                    RigaStampata = 2170 + 11380 + MargineTop

                    Campo.tipo = "TE"
                    Campo.posx = lrSin
                    Campo.posy = 0 + RigaStampata
                    Campo.lar = 8000
                    If TipoStampa = 1 Then
                        Campo.posy = Campo.posy - 720
                    End If
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 11
                    Campo.fontb = "N"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "N"
                    Campo.spessc = 1
                    Campo.alt = 240
                    Campo.alli = "S"
                    Campo.valore = Convertnulls(Anadit.Campi("CognomeDitta"), "")
                    Stampa.scrivi(Campo, e)

                    ' Nome Denominazione dell' Impresa / Cliente
                    If Convertnulls(Anadit.Campi("Tipo"), "") = "PF" Then
                        Campo.tipo = "TE"
                        Campo.posx = lrSin
                        Campo.posy = 220 + RigaStampata
                        Campo.lar = 8000
                        If TipoStampa = 1 Then
                            Campo.posy = Campo.posy - 720
                        End If
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 10
                        Campo.fontb = "N"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 1
                        Campo.alt = 240
                        Campo.alli = "S"
                        Campo.valore = Convertnulls(Anadit.Campi("Nome"), "")
                        Stampa.scrivi(Campo, e)
                    End If

                    Campo.tipo = "TE"
                    Campo.posx = lrSin
                    Campo.posy = 440 + RigaStampata
                    Campo.lar = 8000
                    If TipoStampa = 1 Then
                        Campo.posy = Campo.posy - 720
                    End If
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 10
                    Campo.fontb = "N"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "N"
                    Campo.spessc = 1
                    ' The address field is 480 high, twice the other lines, leaving room for the
                    ' composed address.
                    Campo.alt = 480
                    ' Indirizzo
                    Dim indirizzo As String
                    ' The address is built as the street, then " - " with postal code and town,
                    ' then the province sigla in parentheses, in the shape <street> - <cap> <town>
                    ' (<sigla>).
                    indirizzo = Convertnulls(Anadit.Campi("IndirizzoSedeLegale"), "")


                    Dim ComuniSedeLegale As Tabella
                    ComuniSedeLegale = New Tabella
                    ComuniSedeLegale = DBMain.OpenTable("Comuni", "")
                    ComuniSedeLegale.Index = "Primarykey"
                    ComuniSedeLegale.Seek("=", Anadit.Campi("ComuneSedeLegale"), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                    ' The town part is appended only when the seek leaves ComuniSedeLegale off end
                    ' of file; the table is then closed and released.
                    If Not ComuniSedeLegale.Eof Then
                        indirizzo += " - " & Convertnulls(ComuniSedeLegale.Campi("cap"), "") & " " & Convertnulls(ComuniSedeLegale.Campi("Descrizione"), "")
                    End If
                    ComuniSedeLegale.Close()
                    ComuniSedeLegale = Nothing


                    Dim ProvincieSedeLegale As Tabella
                    ProvincieSedeLegale = New Tabella
                    ProvincieSedeLegale = DBMain.OpenTable("Provincie", "")
                    ProvincieSedeLegale.Index = "Primarykey"
                    ProvincieSedeLegale.Seek("=", Anadit.Campi("ProvinciaSedeLegale"), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                    ' The province sigla is appended in the same way, only when
                    ' ProvincieSedeLegale is not at end of file after the seek.
                    If Not ProvincieSedeLegale.Eof Then
                        indirizzo += " (" & Convertnulls(ProvincieSedeLegale.Campi("Sigla"), "") & ")"
                    End If
                    ProvincieSedeLegale.Close()
                    ProvincieSedeLegale = Nothing

                    Campo.alli = "S"
                    ' When nserie equals one fixed code, the address is labelled Sede legale and
                    ' raised by 150. A fixed second line is then printed 160 below the normal
                    ' address row, raised by a further 940 for TipoStampa 1. For every other
                    ' value, the composed address is printed unlabelled.
                    If Convertnulls(Anadit.Campi("nserie"), "") = "WY2822QHEWXX" Then
                        Campo.valore = "Sede legale: " & indirizzo
                        Campo.posy = Campo.posy - 150
                        Stampa.scrivi(Campo, e)

                        Campo.tipo = "TE"
                        Campo.posx = lrSin
                        Campo.posy = 440 + RigaStampata + 160
                        Campo.lar = 8000
                        If TipoStampa = 1 Then
                            Campo.posy = Campo.posy - 720 - 220
                        End If
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 10
                        Campo.fontb = "N"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 1
                        Campo.alt = 480
                        Campo.alli = "S"
                        Campo.valore = "Unità locale: Piazza Esempio, 1 - 00000 Città (XX)"
                        Stampa.scrivi(Campo, e)
                    Else
                        ' Without the special code, the composed address is printed as is at 440
                        ' below the base row, minus 720 for TipoStampa 1.
                        Campo.valore = indirizzo
                        Stampa.scrivi(Campo, e)
                    End If
                    Campo.tipo = "TE"
                    Campo.posx = lrSin
                    Campo.posy = 880 + RigaStampata
                    Campo.lar = 8000
                    If TipoStampa = 1 Then
                        Campo.posy = Campo.posy - 720
                    End If
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 10
                    Campo.fontb = "N"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "N"
                    Campo.spessc = 1
                    Campo.alt = 240
                    Campo.alli = "S"
                    ' CODICE Fiscale
                    Campo.valore = ""
                    ' The label and value are set only when CodiceFiscalePartitaIva is non-empty;
                    ' otherwise an empty field is still written at 880 + RigaStampata.
                    If Convertnulls(Anadit.Campi("CodiceFiscalePartitaIva"), "") <> "" Then
                        Campo.valore = "Cod.Fisc./Part.Iva: " & Convertnulls(Anadit.Campi("CodiceFiscalePartitaIva"), "")
                    End If

                    Stampa.scrivi(Campo, e)

                    ' Pagina goes back to 1 here, and this page leaves HasMorePages unset, so the
                    ' job ends and the next one starts with the client page. The reset happens
                    ' only when Anadit has a record.
                    Pagina = 1
                End If
                Anadit.Close()
                Anadit = Nothing
            End If
            ' Provincie, opened at the start of the call, is closed once for whichever page was
            ' drawn.
            Provincie.Close()

        Catch ex As Exception
            ' Any exception, such as a missing background PictureBox or a failed query, is shown
            ' in an Errore dialog instead of propagating. The PrintPage handler then returns
            ' normally, and whatever was drawn so far stays on the page.
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub



End Module
